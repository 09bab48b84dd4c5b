' Formats the key for a position lookup as one fixed-width string: district in 2 characters,
' fiscal year in 2 and position number in 6, each filled with spaces by
' CoreRoutines.GetFixedLengthString. AUTHORIZED_POSITION_RECORD.GetData sends this object as its
' request buffer.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager

    Public Class AUTHORIZED_POSITION_REQUEST_BUFFER

        Private _theDI As String
        Private _theFY As String
        Private _thePositionNo As String

        ''' <summary>
        ''' 2 + 2 + 6 = 10, used only as the StringBuilder's starting capacity.
        ''' </summary>
        Private Shared ReadOnly BUFFERSIZE As Integer = ((2 + 2) + 6)

        Public Sub New(ByVal theDI As String, ByVal theFY As String, ByVal thePosNo As String)
            _theDI = theDI
            _theFY = theFY
            _thePositionNo = thePosNo
        End Sub

        Public Overrides Function ToString() As String
            Dim theString As New StringBuilder(BUFFERSIZE)

            theString.Append(CoreRoutines.GetFixedLengthString(_theDI, 2, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_theFY, 2, " "c))
            theString.Append(CoreRoutines.GetFixedLengthString(_thePositionNo, 6, " "c))

            Return theString.ToString
        End Function

    End Class

End Namespace
