' Stand-in for the framework's DISTRICT record (GLDSYS): a district's general-ledger setup: account class
' fields (length, start, delimiter, type N/A) and the object part's field number.
Namespace TELTANORSystem.Databases.GLDSYS

    Public Structure DISTRICT
        Public No As String
        Public YrNo As String
        Public AcctTitle As String
        Public AcNoFields As Integer
        Public ObjectLoc As Integer
        Public AcFieldLen() As String
        Public AcFieldStart() As String
        Public AcFieldDelim() As String
        Public AcFieldType() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(DISTRICT), "No 2, YrNo 2, AcctTitle 30, AcNoFields 1, ObjectLoc 1, AcFieldLen 2*8, AcFieldStart 2*8, AcFieldDelim 1*8, AcFieldType 1*8")

        Public Sub New(ByVal init As Object)
            AcFieldLen = New String(7) {}
            AcFieldStart = New String(7) {}
            AcFieldDelim = New String(7) {}
            AcFieldType = New String(7) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As DISTRICT
            Return _Layout.Parse(Of DISTRICT)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
