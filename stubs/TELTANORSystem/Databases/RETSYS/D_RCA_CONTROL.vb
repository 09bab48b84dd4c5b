' Stand-in for the framework's D_RCA_CONTROL record (RETSYS): an employee's RCA retirement control data
' for a year.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_RCA_CONTROL
        Public RcmDiSsn As String
        Public RcmSsn As String
        Public RcmSsn0 As String
        Public RcmYrNo As String
        Public RcmSsn02 As String
        Public RcmSsn2 As String
        Public RcmRetSystem As String
        Public RcmMemberDate As Date
        Public RcmRetireDate As Date
        Public RcmLeaveAbsenceStartDate As Date
        Public RcmLeaveAbsenceEndDate As Date
        Public RcmOverrideFlag As String
        Public RcmMr87Flag As String
        Public RcmPaybacks As Integer
        Public RcmPaybackAmount As Double
        Public RcmPaybackStartDate As Date
        Public RcmPaybackEndDate As Date
        Public RcmPersControlHours As Double
        Public RcmStrsControlHours As Double

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_RCA_CONTROL), "RcmDiSsn 3, RcmSsn 9, RcmSsn0 1, RcmYrNo 2, RcmSsn02 1, RcmSsn2 9, RcmRetSystem 2, RcmMemberDate 8, RcmRetireDate 8, RcmLeaveAbsenceStartDate 8, RcmLeaveAbsenceEndDate 8, RcmOverrideFlag 1, RcmMr87Flag 1, RcmPaybacks 3, RcmPaybackAmount 9.2, RcmPaybackStartDate 8, RcmPaybackEndDate 8, RcmPersControlHours 6.2, RcmStrsControlHours 6.2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_RCA_CONTROL
            Return _Layout.Parse(Of D_RCA_CONTROL)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
