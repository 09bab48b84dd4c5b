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

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_EMP_PP_EX), "DiSsn 2, Ssn 10, Street 30, City 20, State 2, ZipCode 10, AddtlAreaCode 3, AddtlPhoneNo 7, Rffu 1, CitCountry 2")

        Public Sub New(ByVal init As Object)
            LcLangCode = New String(2) {}
        End Sub

        ' The arrays follow the layout's fields, each as count x width characters.
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_EMP_PP_EX
            Dim r As M_EMP_PP_EX = _Layout.Parse(Of M_EMP_PP_EX)(s)
            Dim p As Integer = _Layout.Size
            r.LcLangCode = Cut(s, p, 2, 3)
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me) & Join(LcLangCode, 2, 3)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size + 6
        End Function

        Private Shared Function Cut(ByVal s As String, ByRef p As Integer, ByVal width As Integer, ByVal count As Integer) As String()
            Dim a(count - 1) As String
            For i As Integer = 0 To count - 1
                a(i) = Mid(s, p + 1, width).PadRight(width)
                p += width
            Next
            Return a
        End Function

        Private Shared Function Join(ByVal a() As String, ByVal width As Integer, ByVal count As Integer) As String
            Dim s As String = ""
            For i As Integer = 0 To count - 1
                s &= (If(a IsNot Nothing AndAlso i < a.Length, a(i), "") & "").PadRight(width).Substring(0, width)
            Next
            Return s
        End Function
    End Structure
End Namespace
