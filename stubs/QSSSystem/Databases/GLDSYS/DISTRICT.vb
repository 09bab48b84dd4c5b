' Stand-in for the QSS framework's DISTRICT record (GLDSYS): a district's general-ledger setup (its key
' only).
Namespace QSSSystem.Databases.GLDSYS

    Public Structure DISTRICT
        Public No As String
        Public YrNo As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(DISTRICT), "No 2, YrNo 2")

        Public Sub New(ByVal init As Object)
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

        ' The program passes these between its QSS and TELTANOR parts: both twins share one layout.
        Public Shared Widening Operator CType(ByVal r As TELTANORSystem.Databases.GLDSYS.DISTRICT) As DISTRICT
            Return _Layout.Parse(Of DISTRICT)(r.AsString())
        End Operator

        Public Shared Widening Operator CType(ByVal r As DISTRICT) As TELTANORSystem.Databases.GLDSYS.DISTRICT
            Dim t As TELTANORSystem.Databases.GLDSYS.DISTRICT = Nothing
            Return t.FromString(r.AsString())
        End Operator
    End Structure
End Namespace
