' Stand-in for the framework's D_PC_POSITION record (PERPAY): an authorized position of a district and
' fiscal year.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure D_PC_POSITION
        Public Dist As String
        Public Year As String
        Public Code As Integer
        Public Name As String
        Public NameAbbr As String
        Public SchedNo As String
        Public SchedRange As String
        Public SchedStep As String
        Public StartDate As Date
        Public EndDate As Date
        Public Location As Integer
        Public PayRate As Decimal
        Public DaysWeek As String
        Public MonthsYear As Decimal
        Public DaysYear As Decimal
        Public HoursDay As Decimal
        Public Shift As String
        Public JobFte As Decimal
        Public JobCode As Integer
        Public ApplOpenDate As Date
        Public SeniorityClass As String
        Public ContractType As String
        Public WorkCalendar As Integer
        Public EffDate As Date
        Public PayType As String
        Public CalcFlag As String
        Public SupPos As Integer
        Public BenMaskX1() As String
        Public BonusCode() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PC_POSITION), "Dist 2, Year 2, Code 6, Name 30, NameAbbr 10, SchedNo 2, SchedRange 2, SchedStep 2, StartDate 8, EndDate 8, Location 4, PayRate 11.4, DaysWeek 1, MonthsYear 4.2, DaysYear 5.1, HoursDay 4.2, Shift 1, JobFte 5.3, JobCode 6, ApplOpenDate 8, SeniorityClass 2, ContractType 2, WorkCalendar 4, EffDate 8, PayType 4, CalcFlag 1, SupPos 6, BenMaskX1 1*10, BonusCode 6*5")

        Public Sub New(ByVal init As Object)
            BenMaskX1 = New String(9) {}
            BonusCode = New String(4) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PC_POSITION
            Return _Layout.Parse(Of D_PC_POSITION)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
