' Stand-in for the framework's required-field highlighter: forms register their required controls,
' which are shown pink while highlighting is on.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class RequiredFieldsHighlighter
        Public Shared Event PinkChanged(ByVal pinkOn As Boolean)
        Private Shared ReadOnly _Forms As New Dictionary(Of Form, Control())

        Public Shared Sub RegisterForm(ByVal frm As Form, ByVal ctls() As Control)
            _Forms(frm) = If(ctls, New Control() {})
        End Sub

        Public Shared Sub HighlightRequiredFields(ByVal frm As Form)
            SetColor(frm, Color.Pink)
        End Sub

        Public Shared Sub UnHighlightRequiredFields(ByVal frm As Form)
            SetColor(frm, SystemColors.Window)
        End Sub

        Private Shared Sub SetColor(ByVal frm As Form, ByVal clr As Color)
            If Not _Forms.ContainsKey(frm) Then Exit Sub
            For Each c As Control In _Forms(frm)
                If c IsNot Nothing Then c.BackColor = clr
            Next
        End Sub
    End Class

End Namespace
