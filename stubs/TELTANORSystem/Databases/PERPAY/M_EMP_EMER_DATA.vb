' Stand-in for the framework's M_EMP_EMER_DATA record (PERPAY): an employee's emergency data, here its ten
' immunization codes and dates, keyed like PER_PAY.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_EMP_EMER_DATA
        Public DiSsn As String
        Public Ssn As Integer
        Public ImmunizeCodes() As String
        Public ImmuDates() As Date

        Private Const COUNT As Integer = 10
        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_EMP_EMER_DATA), "DiSsn 2, Ssn 10")

        Public Sub New(ByVal init As Object)
            ImmunizeCodes = New String(COUNT - 1) {}
            ImmuDates = New Date(COUNT - 1) {}
        End Sub

        ' The layout's fields are followed by the ten codes (4 each), then the ten dates (CCYYMMDD).
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_EMP_EMER_DATA
            Dim r As M_EMP_EMER_DATA = _Layout.Parse(Of M_EMP_EMER_DATA)(s)
            Dim text As String = If(s, "").PadRight(GetSize())
            r.ImmunizeCodes = New String(COUNT - 1) {}
            r.ImmuDates = New Date(COUNT - 1) {}
            For i As Integer = 0 To COUNT - 1
                r.ImmunizeCodes(i) = text.Substring(_Layout.Size + i * 4, 4)
                Date.TryParseExact(text.Substring(_Layout.Size + COUNT * 4 + i * 8, 8).Trim, "yyyyMMdd",
                                   Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, r.ImmuDates(i))
            Next
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Dim codes As String = "", dates As String = ""
            For i As Integer = 0 To COUNT - 1
                Dim d As Date = If(ImmuDates Is Nothing, Date.MinValue, ImmuDates(i))
                codes &= (If(ImmunizeCodes Is Nothing, "", ImmunizeCodes(i)) & "").PadRight(4).Substring(0, 4)
                dates &= If(d = Date.MinValue, Space(8), d.ToString("yyyyMMdd"))
            Next
            Return _Layout.Format(Me) & codes & dates
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size + COUNT * 12
        End Function
    End Structure
End Namespace
