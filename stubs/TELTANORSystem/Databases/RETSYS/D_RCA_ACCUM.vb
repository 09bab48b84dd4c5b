' Stand-in for the framework's D_RCA_ACCUM record (RETSYS): one accumulator line of an employee.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_RCA_ACCUM
        Public DraDiSsn As String
        Public DraSsn As String
        Public DraSsn0 As String
        Public DraSsn02 As String
        Public DraSsn2 As String
        Public DraRetSystem As String
        Public DraRetAc As String
        Public DraDatePaid As Date
        Public DraAmount As Decimal
        Public DraPayName As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_RCA_ACCUM), "DraDiSsn 3, DraSsn 9, DraSsn0 1, DraSsn02 1, DraSsn2 9, DraRetSystem 2, DraRetAc 2, DraDatePaid 8, DraAmount 9.2, DraPayName 20")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_RCA_ACCUM
            Return _Layout.Parse(Of D_RCA_ACCUM)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
