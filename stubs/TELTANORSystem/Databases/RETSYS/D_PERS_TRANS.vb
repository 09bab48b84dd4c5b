' Stand-in for the framework's D_PERS_TRANS record (RETSYS): a PERS payroll transaction. The MPE layout
' leaves out the trailing 10-character DptApptId, which the program appends and cuts itself there.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_PERS_TRANS
        Public DptDiNo As String
        Public DptSsn As String
        Public DptSsn0 As String
        Public DptRepYear As String
        Public DptRepMonth As String
        Public DptSeqNo As Integer
        Public DptSsn02 As String
        Public DptSsn2 As String
        Public DptStatus As String
        Public DptWrNo As String
        Public DptWrNo2 As String
        Public DptServYear As String
        Public DptServMonth As String
        Public DptServBegDate As Date
        Public DptServEndDate As Date
        Public DptPersCoverageCode As String
        Public DptRetPayCode As String
        Public DptRetContCode As String
        Public DptBoContCode As String
        Public DptWorkSched As String
        Public DptScType As String
        Public DptScCat As String
        Public DptUnits As Decimal
        Public DptRetBaseSalary As Decimal
        Public DptRetGross As Decimal
        Public DptRetRate As Decimal
        Public DptRetContAmt As Decimal
        Public DptSurvBen As Decimal
        Public DptBoContAmt As Decimal
        Public DptPuContAmt As Decimal
        Public DptMiscFlags As String
        Public DptExtValidFlag As String
        Public DptAuditId As String
        Public DptAuditDate As Date
        Public DptAuditTime As Integer
        Public DptApptId As String
        Public Tag As Object

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_TRANS), "DptDiNo 3, DptSsn 9, DptSsn0 1, DptRepYear 2, DptRepMonth 2, DptSeqNo 4, DptSsn02 1, DptSsn2 9, DptStatus 1, DptWrNo 8, DptWrNo2 8, DptServYear 4, DptServMonth 2, DptServBegDate 8, DptServEndDate 8, DptPersCoverageCode 5, DptRetPayCode 2, DptRetContCode 2, DptBoContCode 2, DptWorkSched 4, DptScType 4, DptScCat 4, DptUnits 9.2, DptRetBaseSalary 9.2, DptRetGross 9.2, DptRetRate 7.4, DptRetContAmt 9.2, DptSurvBen 9.2, DptBoContAmt 9.2, DptPuContAmt 9.2, DptMiscFlags 20, DptExtValidFlag 2, DptAuditId 4, DptAuditDate 8, DptAuditTime 8, DptApptId 10")
        Private Shared ReadOnly _LayoutMPE As New StandIn.RecordLayout(GetType(D_PERS_TRANS), "DptDiNo 3, DptSsn 9, DptSsn0 1, DptRepYear 2, DptRepMonth 2, DptSeqNo 4, DptSsn02 1, DptSsn2 9, DptStatus 1, DptWrNo 8, DptWrNo2 8, DptServYear 4, DptServMonth 2, DptServBegDate 8, DptServEndDate 8, DptPersCoverageCode 5, DptRetPayCode 2, DptRetContCode 2, DptBoContCode 2, DptWorkSched 4, DptScType 4, DptScCat 4, DptUnits 9.2, DptRetBaseSalary 9.2, DptRetGross 9.2, DptRetRate 7.4, DptRetContAmt 9.2, DptSurvBen 9.2, DptBoContAmt 9.2, DptPuContAmt 9.2, DptMiscFlags 20, DptExtValidFlag 2, DptAuditId 4, DptAuditDate 8, DptAuditTime 8")

        Public Sub New(ByVal init As Object)
            Tag = ""
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_TRANS
            Return Layout(serverDataType).Parse(Of D_PERS_TRANS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return Layout(serverDataType).Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return Layout(serverDataType).Size
        End Function

        Private Shared Function Layout(ByVal serverDataType As String) As StandIn.RecordLayout
            Return If(serverDataType = "MPE", _LayoutMPE, _Layout)
        End Function
    End Structure
End Namespace
