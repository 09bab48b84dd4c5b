' Stand-in for the framework's D_SCHEDULE record (PERPAY): a salary schedule of a district and year.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure D_SCHEDULE
        Public DiNo As String
        Public YrNo As String
        Public SchedNo As String
        Public ModelNo As String
        Public Name As String
        Public Type As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_SCHEDULE), "DiNo 2, YrNo 2, SchedNo 2, ModelNo 2, Name 30, Type 1")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_SCHEDULE
            Return _Layout.Parse(Of D_SCHEDULE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
