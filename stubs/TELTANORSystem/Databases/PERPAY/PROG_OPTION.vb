' Stand-in for the framework's PROG_OPTION record (PERPAY): a district's program options.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure PROG_OPTION
        Public DiNo As String
        Public YrNo As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(PROG_OPTION), "DiNo 2, YrNo 2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As PROG_OPTION
            Return _Layout.Parse(Of PROG_OPTION)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
