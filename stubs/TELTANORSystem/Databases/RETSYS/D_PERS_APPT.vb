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

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_APPT), "RpaDiNo 3, RpaSsn 9, RpaSsn0 1, RpaApptId 10, RpaApptEffDate 8, RpaEffMmB 2, RpaEffYyB 2, RpaEffMmE 2, RpaEffYyE 2, RpaLastDateOfService 8, RpaCoverageCode 6, RpaRetBase 9.2, RpaAuditId 4, RpaAuditDate 8, RpaAuditTime 8")

        Public Sub New(ByVal init As Object)
            RpaMiscFlag = New String(9) {}
        End Sub

        ' The arrays follow the layout's fields, each as count x width characters.
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_APPT
            Dim r As D_PERS_APPT = _Layout.Parse(Of D_PERS_APPT)(s)
            Dim p As Integer = _Layout.Size
            r.RpaMiscFlag = Cut(s, p, 1, 10)
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me) & Join(RpaMiscFlag, 1, 10)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size + 10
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
