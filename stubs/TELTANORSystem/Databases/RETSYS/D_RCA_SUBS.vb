' Stand-in for the framework's D_RCA_SUBS record (RETSYS): one substitute-pay line of an employee.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_RCA_SUBS
        Public DrsDiSsn As String
        Public DrsSsn As String
        Public DrsSsn0 As String
        Public DrsSsn02 As String
        Public DrsSsn2 As String
        Public DrsDatePaid As Date
        Public DrsRetSystem As String
        Public DrsRetAc As String
        Public DrsRate As Double
        Public DrsRateType As String
        Public DrsUnits As Double
        Public DrsPayName As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_RCA_SUBS), "DrsDiSsn 3, DrsSsn 9, DrsSsn0 1, DrsSsn02 1, DrsSsn2 9, DrsDatePaid 8, DrsRetSystem 2, DrsRetAc 2, DrsRate 9.2, DrsRateType 1, DrsUnits 6.2, DrsPayName 20")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_RCA_SUBS
            Return _Layout.Parse(Of D_RCA_SUBS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
