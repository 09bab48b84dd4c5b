' Stand-in for the framework's M_PAY_SCHEDULE record (PERPAY): a pay schedule of a year. The program reads
' its code (columns 3-8) and description (9-38) by position.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_PAY_SCHEDULE
        Public MpsYrNo As String
        Public MpsPaySched As String
        Public MpsPaySchedDesc As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PAY_SCHEDULE), "MpsYrNo 2, MpsPaySched 6, MpsPaySchedDesc 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PAY_SCHEDULE
            Return _Layout.Parse(Of M_PAY_SCHEDULE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
