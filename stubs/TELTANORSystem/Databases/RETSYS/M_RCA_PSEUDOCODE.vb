' Stand-in for the framework's M_RCA_PSEUDOCODE record (RETSYS): an RCA pseudo-code: account/pay/class
' codes, list type, the retirement systems it serves and its pay types.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure M_RCA_PSEUDOCODE
        Public MrpPseudoCode As String
        Public MrpSeqNo As String
        Public MrpAc As String
        Public MrpPc As String
        Public MrpCc As String
        Public MrpListType As String
        Public MrpRs() As String
        Public MrpPayType() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_RCA_PSEUDOCODE), "MrpPseudoCode 6, MrpSeqNo 2, MrpAc 2, MrpPc 2, MrpCc 2, MrpListType 1")

        Public Sub New(ByVal init As Object)
            MrpRs = New String(9) {}
            MrpPayType = New String(19) {}
        End Sub

        ' The arrays follow the layout's fields, each as count x width characters.
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_RCA_PSEUDOCODE
            Dim r As M_RCA_PSEUDOCODE = _Layout.Parse(Of M_RCA_PSEUDOCODE)(s)
            Dim p As Integer = _Layout.Size
            r.MrpRs = Cut(s, p, 2, 10)
            r.MrpPayType = Cut(s, p, 4, 20)
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me) & Join(MrpRs, 2, 10) & Join(MrpPayType, 4, 20)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size + 100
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
