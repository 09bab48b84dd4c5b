' Stand-in for the framework's required-field highlighter: a form registers its required controls,
' which show pink while highlighting is on for it.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class RequiredFieldsHighlighter
        Public Shared Event PinkChanged(ByVal pinkOn As Boolean)
        Private Shared ReadOnly _Forms As New Dictionary(Of Form, Control())

        Public Shared Sub RegisterForm(ByVal frm As Form, ByVal ctls() As Control)
            _Forms(frm) = If(ctls, New Control() {})
        End Sub

        Public Shared Sub HighlightRequiredFields(ByVal frm As Form)
            Paint(frm, Color.Pink)
            RaiseEvent PinkChanged(True)
        End Sub

        Public Shared Sub UnHighlightRequiredFields(ByVal frm As Form)
            Paint(frm, SystemColors.Window)
            RaiseEvent PinkChanged(False)
        End Sub

        Private Shared Sub Paint(ByVal frm As Form, ByVal c As Color)
            If Not _Forms.ContainsKey(frm) Then Return
            For Each ctl As Control In _Forms(frm)
                If ctl IsNot Nothing Then ctl.BackColor = c
            Next
        End Sub
    End Class
End Namespace
