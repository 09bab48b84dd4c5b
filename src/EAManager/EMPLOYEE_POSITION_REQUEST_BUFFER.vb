' Formats an employee position request as a fixed-width string: a 12-character DISSN field, 2
' characters for fiscal year, 2 for sequence, then 20 trailing spaces. Each field is filled with
' spaces by CoreRoutines.GetFixedLengthString, and the string is rebuilt from the constructor's
' arguments on every ToString call.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

Namespace EAManager

    Public Class EMPLOYEE_POSITION_REQUEST_BUFFER

        Private _theBuffer As String
        Private _theDISSN As String
        Private _theFY As String
        Private _theSEQ As String
        Private _RFU As String

        ''' <summary>
        ''' 12 + 2 + 2 + 20 = 36, the StringBuilder's initial capacity and the length the four
        ''' appends add up to.
        ''' </summary>
        Private Shared ReadOnly BUFFERSIZE As Integer = ((12 + 2 + 2) + 20)

        Public Sub New(ByVal theDISSN As String, ByVal theFY As String, ByVal theSEQ As String)
            _theDISSN = theDISSN
            _theFY = theFY
            _theSEQ = theSEQ
        End Sub

        Public Overrides Function ToString() As String
            Dim theString As New StringBuilder(BUFFERSIZE)

            theString.Append(CoreRoutines.GetFixedLengthString(_theDISSN, 12, " "c, True))
            theString.Append(CoreRoutines.GetFixedLengthString(_theFY, 2, " "c))
            theString.Append(CoreRoutines.GetFixedLengthString(_theSEQ, 2, " "c))
            ' The 20 trailing spaces pad the request to its full 36 characters.
            theString.Append(Space(20))

            Return theString.ToString
        End Function

    End Class

End Namespace
