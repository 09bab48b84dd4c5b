' Stand-in for the framework's PAY_SCHEDULE_REQUEST_BUFFER: the key (district, year, salary schedule) whose
' linked pay schedules GetLinkedPaySchedules asks for; ToString is the message.
Namespace TELTANORSystem.Databases

    Public Structure PAY_SCHEDULE_REQUEST_BUFFER
        Public DiNo As String
        Public YrNo As String
        Public SchedNo As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(PAY_SCHEDULE_REQUEST_BUFFER), "DiNo 3, YrNo 2, SchedNo 2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Overrides Function ToString() As String
            Return _Layout.Format(Me)
        End Function
    End Structure
End Namespace
