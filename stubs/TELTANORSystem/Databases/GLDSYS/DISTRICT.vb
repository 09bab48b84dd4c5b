' Stand-in for the framework's DISTRICT record (GLDSYS): a district's general-ledger setup: account class
' fields (length, start, delimiter, type N/A) and the object part's field number.
Namespace TELTANORSystem.Databases.GLDSYS

    Public Structure DISTRICT
        Public No As String
        Public YrNo As String
        Public AcctTitle As String
        Public AcNoFields As Integer
        Public ObjectLoc As Integer
        Public AcFieldLen() As String
        Public AcFieldStart() As String
        Public AcFieldDelim() As String
        Public AcFieldType() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(DISTRICT), "No 2, YrNo 2, AcctTitle 30, AcNoFields 1, ObjectLoc 1")

        Public Sub New(ByVal init As Object)
            AcFieldLen = New String(7) {}
            AcFieldStart = New String(7) {}
            AcFieldDelim = New String(7) {}
            AcFieldType = New String(7) {}
        End Sub

        ' The arrays follow the layout's fields, each as count x width characters.
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As DISTRICT
            Dim r As DISTRICT = _Layout.Parse(Of DISTRICT)(s)
            Dim p As Integer = _Layout.Size
            r.AcFieldLen = Cut(s, p, 2, 8)
            r.AcFieldStart = Cut(s, p, 2, 8)
            r.AcFieldDelim = Cut(s, p, 1, 8)
            r.AcFieldType = Cut(s, p, 1, 8)
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me) & Join(AcFieldLen, 2, 8) & Join(AcFieldStart, 2, 8) & Join(AcFieldDelim, 1, 8) & Join(AcFieldType, 1, 8)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size + 48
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
