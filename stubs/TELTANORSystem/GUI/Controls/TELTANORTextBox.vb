' Stand-in for the maker's TELTANORTextBox: a TextBox with an edit lock, a focus colour, case and content rules and clipboard clean-up.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORTextBox
        Inherits TextBox

        Private _Editable As Boolean = True
        Private _EditableBackColor As Color
        Private _BackColorBeforeFocus As Color

        Public Property AllowNegativeNumbers As Boolean
        Public Property MoneyPrecision As Integer = 2
        Public Property ContentSpec As TELTANORTextSpec
        Public Property BackColorOnFocus As Color = Color.FromArgb(240, 248, 255)
        Public Property BackColorOnUnEditable As Color = Color.LemonChiffon
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property StripTabsFromClipboardText As Boolean = True
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        Public Property HasAssociateLabel As Boolean
        Public Property AssociateLabel As Label
        Public Property AssociateLabelText As String
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition

        ' False locks the text and shows BackColorOnUnEditable.
        Public Property Editable As Boolean
            Get
                Return _Editable
            End Get
            Set(value As Boolean)
                If value = _Editable Then Return
                If Not value Then _EditableBackColor = BackColor
                _Editable = value
                [ReadOnly] = Not value
                BackColor = If(value, _EditableBackColor, BackColorOnUnEditable)
            End Set
        End Property

        Public Property EnforceUpperCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Upper
            End Get
            Set(value As Boolean)
                SetCasing(value, CharacterCasing.Upper)
            End Set
        End Property

        Public Property EnforceLowerCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Lower
            End Get
            Set(value As Boolean)
                SetCasing(value, CharacterCasing.Lower)
            End Set
        End Property

        Public Property EnforceNormalCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Normal
            End Get
            Set(value As Boolean)
                SetCasing(value, CharacterCasing.Normal)
            End Set
        End Property

        Private Sub SetCasing(value As Boolean, casing As CharacterCasing)
            If value Then
                CharacterCasing = casing
            ElseIf CharacterCasing = casing Then
                CharacterCasing = CharacterCasing.Normal
            End If
        End Sub

        Private Function IsMoney() As Boolean
            Return ContentSpec = TELTANORTextSpec.Money OrElse ContentSpec = TELTANORTextSpec.Money_Signed
        End Function

        ' Whether a typed character suits ContentSpec.
        Private Function Accepts(c As Char) As Boolean
            Dim minus As Boolean = c = "-"c AndAlso (AllowNegativeNumbers OrElse ContentSpec = TELTANORTextSpec.Money_Signed)
            Select Case ContentSpec
                Case TELTANORTextSpec.AlphaNumeric
                    Return Char.IsLetterOrDigit(c) OrElse " .,-'/&#".IndexOf(c) >= 0
                Case TELTANORTextSpec.Numeric
                    Return Char.IsDigit(c) OrElse minus
                Case TELTANORTextSpec.Money, TELTANORTextSpec.Money_Signed
                    Return Char.IsDigit(c) OrElse minus OrElse (c = "."c AndAlso MoneyPrecision > 0)
                Case TELTANORTextSpec.Date
                    Return Char.IsDigit(c) OrElse c = "/"c
                Case TELTANORTextSpec.Time
                    Return Char.IsDigit(c) OrElse c = ":"c
                Case TELTANORTextSpec.NoEdit
                    Return False
            End Select
            Return True
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso Not Accepts(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        ' A money box shows its amount with MoneyPrecision decimals once left.
        Protected Overrides Sub OnValidated(e As EventArgs)
            Dim d As Decimal
            If IsMoney() AndAlso Decimal.TryParse(Text, d) Then Text = d.ToString("F" & MoneyPrecision)
            MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            If ChangeBackColorOnFocus AndAlso _Editable Then
                _BackColorBeforeFocus = BackColor
                BackColor = BackColorOnFocus
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If ChangeBackColorOnFocus AndAlso _Editable Then BackColor = _BackColorBeforeFocus
            MyBase.OnLeave(e)
        End Sub

        ' Pastes clipboard text with tabs (and newlines) taken out as the Strip* settings ask.
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim paste As Boolean = keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert)
            If paste AndAlso Not [ReadOnly] AndAlso (StripTabsFromClipboardText OrElse StripTabsAndNewlinesFromClipboardText) AndAlso Clipboard.ContainsText() Then
                Dim s As String = Clipboard.GetText().Replace(vbTab, "")
                If StripTabsAndNewlinesFromClipboardText Then s = s.Replace(vbCr, "").Replace(vbLf, "")
                SelectedText = s
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class
End Namespace
