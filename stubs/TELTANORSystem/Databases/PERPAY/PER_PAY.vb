' Stand-in for the framework's PER_PAY record (PERPAY): an employee's personnel/payroll demographic
' record, keyed by district (2) and "0" + SSN (Ssn, 10 zero-filled): the program's DI0SSN key.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure PER_PAY
        Public DiSsn As String
        Public Ssn As Integer
        Public EmpNo As String
        Public Appel As String
        Public LastName As String
        Public FirstName As String
        Public MidInit As String
        Public PrefName As String
        Public Street As String
        Public City As String
        Public State As String
        Public ZipCode As String
        Public AreaCode As Integer
        Public PhoneNo As Integer
        Public PhoneType As String
        Public RestrictAddr As String
        Public RestrictPhone As String
        Public WorkAreaCode As Integer
        Public WorkPhoneNo As Integer
        Public WorkPhoneExt As String
        Public WorkPhoneType As String
        Public InetEmailHome As String
        Public InetEmailWork As String
        Public BirthDate As Date
        Public HireDate As Date
        Public RehireDate As Date
        Public OrigHireDate As Date
        Public LongBaseDate As Date
        Public AnnBaseDate As Date
        Public TermDate As Date
        Public TrNo As String
        Public OkToPay As String
        Public EligibleForRehire As String
        Public SeidFlag As String
        Public Seid As String
        Public EvalDueDate As Date
        Public FingerprintDate As Date
        Public FingerprintFlag As String
        Public SenDate As Date
        Public PrevSenDate As Date
        Public MiscDate As Date
        Public EmpType As String
        Public Group As String
        Public Sex As String
        Public I9BStat As String
        Public I9CStat As String
        Public BuNo As String
        Public Ethnic As String
        Public RaceEthnic As String
        Public Race As String
        Public HispanicLatino As String
        Public RcNo As String
        Public Handicapped As String
        Public Fringe As String
        Public Veteran As String
        Public NoDependents As String
        Public LoyaltyOath As String
        Public JcNo As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(PER_PAY), "DiSsn 2, Ssn 10, EmpNo 6, Appel 4, LastName 30, FirstName 30, MidInit 30, PrefName 30, Street 30, City 20, State 2, ZipCode 10, AreaCode 3, PhoneNo 7, PhoneType 1, RestrictAddr 1, RestrictPhone 1, WorkAreaCode 3, WorkPhoneNo 7, WorkPhoneExt 10, WorkPhoneType 1, InetEmailHome 50, InetEmailWork 50, BirthDate 8, HireDate 8, RehireDate 8, OrigHireDate 8, LongBaseDate 8, AnnBaseDate 8, TermDate 8, TrNo 2, OkToPay 1, EligibleForRehire 1, SeidFlag 1, Seid 10, EvalDueDate 8, FingerprintDate 8, FingerprintFlag 1, SenDate 8, PrevSenDate 8, MiscDate 8, EmpType 2, Group 2, Sex 1, I9BStat 1, I9CStat 1, BuNo 2, Ethnic 2, RaceEthnic 2, Race 2, HispanicLatino 1, RcNo 2, Handicapped 1, Fringe 1, Veteran 1, NoDependents 2, LoyaltyOath 1, JcNo 6")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As PER_PAY
            Return _Layout.Parse(Of PER_PAY)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
