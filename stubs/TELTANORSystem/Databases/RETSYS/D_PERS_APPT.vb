' Stand-in for the framework's D_PERS_APPT record (RETSYS): a PERS appointment of an employee.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_PERS_APPT
        Public RpaDiNo As String
        Public RpaSsn As String
        Public RpaSsn0 As String
        Public RpaApptId As String
        Public RpaApptEffDate As Date
        Public RpaEffMmB As String
        Public RpaEffYyB As String
        Public RpaEffMmE As String
        Public RpaEffYyE As String
        Public RpaLastDateOfService As Date
        Public RpaCoverageCode As String
        Public RpaRetBase As Double
        Public RpaAuditId As String
        Public RpaAuditDate As Date
        Public RpaAuditTime As Integer
        Public RpaMiscFlag() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_APPT), "RpaDiNo 3, RpaSsn 9, RpaSsn0 1, RpaApptId 10, RpaApptEffDate 8, RpaEffMmB 2, RpaEffYyB 2, RpaEffMmE 2, RpaEffYyE 2, RpaLastDateOfService 8, RpaCoverageCode 6, RpaRetBase 9.2, RpaAuditId 4, RpaAuditDate 8, RpaAuditTime 8, RpaMiscFlag 1*10")

        Public Sub New(ByVal init As Object)
            RpaMiscFlag = New String(9) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_APPT
            Return _Layout.Parse(Of D_PERS_APPT)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
