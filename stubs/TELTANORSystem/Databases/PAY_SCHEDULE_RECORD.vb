' Stand-in for the framework's PAY_SCHEDULE_RECORD: a pay schedule linked to a salary schedule, as
' GetLinkedPaySchedules reads them. Its district is 2 wide on MPE and 3 otherwise.
Namespace TELTANORSystem.Databases

    Public Structure PAY_SCHEDULE_RECORD
        Public DiNo As String
        Public YrNo As String
        Public SchedNo As String
        Public PaySched As String
        Public PaySchedDesc As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(PAY_SCHEDULE_RECORD), "DiNo 3, YrNo 2, SchedNo 2, PaySched 6, PaySchedDesc 30")
        Private Shared ReadOnly _LayoutMPE As New StandIn.RecordLayout(GetType(PAY_SCHEDULE_RECORD), "DiNo 2, YrNo 2, SchedNo 2, PaySched 6, PaySchedDesc 30")
        Public Shared ReadOnly BUFFERSIZEMPE As Integer = _LayoutMPE.Size
        Public Shared ReadOnly BUFFERSIZEQDBI As Integer = _Layout.Size

        Public Sub New(ByVal init As Object)
        End Sub

        ' The caller gives no data type: a record shorter than the QDBI size is taken as MPE.
        Public Shared Function FromString(ByVal s As String) As PAY_SCHEDULE_RECORD
            Dim l As StandIn.RecordLayout = If(s IsNot Nothing AndAlso s.Length < BUFFERSIZEQDBI, _LayoutMPE, _Layout)
            Return l.Parse(Of PAY_SCHEDULE_RECORD)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return If(serverDataType = "MPE", _LayoutMPE, _Layout).Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return If(serverDataType = "MPE", BUFFERSIZEMPE, BUFFERSIZEQDBI)
        End Function
    End Structure
End Namespace
