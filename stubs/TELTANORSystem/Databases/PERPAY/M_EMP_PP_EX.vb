' Stand-in for the framework's M_EMP_PP_EX record (PERPAY): an employee's extra personnel data (residence,
' other phone, citizenship, languages), keyed like PER_PAY.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_EMP_PP_EX
        Public DiSsn As String
        Public Ssn As Integer
        Public Street As String
        Public City As String
        Public State As String
        Public ZipCode As String
        Public AddtlAreaCode As Integer
        Public AddtlPhoneNo As Integer
        Public Rffu As String
        Public CitCountry As String
        Public LcLangCode() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_EMP_PP_EX), "DiSsn 2, Ssn 10, Street 30, City 20, State 2, ZipCode 10, AddtlAreaCode 3, AddtlPhoneNo 7, Rffu 1, CitCountry 2, LcLangCode 2*3")

        Public Sub New(ByVal init As Object)
            LcLangCode = New String(2) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_EMP_PP_EX
            Return _Layout.Parse(Of M_EMP_PP_EX)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
