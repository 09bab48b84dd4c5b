' Stand-in for the framework's M_RCA_LIMIT record (RETSYS): an RCA limit of a district, retirement system
' and account.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure M_RCA_LIMIT
        Public MrlDiNo As String
        Public MrlRs As String
        Public MrlAc As String
        Public MrlPeriodType As String
        Public MrlUnitType As String
        Public MrlLimitAmount As Decimal

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_RCA_LIMIT), "MrlDiNo 3, MrlRs 2, MrlAc 2, MrlPeriodType 1, MrlUnitType 1, MrlLimitAmount 9.2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_RCA_LIMIT
            Return _Layout.Parse(Of M_RCA_LIMIT)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
