' Stand-in for the maker's TELTANORMoneyTextBoxControl: an amount box (on a form or as a grid editing control) that
' takes digits, shows the amount with MoneyPrecision decimals and gives it as a fixed-width digit string.
Imports System.ComponentModel

Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORMoneyTextBoxControl
        Inherits DataGridViewTextBoxEditingControl

        Private _Editable As Boolean = True
        Private _EditableBackColor As Color
        Private _BackColorBeforeFocus As Color

        Public Property MoneyPrecision As Integer = 2
        Public Property AllowNegativeNumbers As Boolean
        Public Property DisplayCommas As Boolean = True
        Public Property DisplayDollarSign As Boolean
        Public Property DisplayZeroWhenEmpty As Boolean = True
        Public Property MaxAmount As Double = 999999999999.99
        Public Property MinAmount As Double = -999999999999.99
        Public Property MaxMinErrorChecking As Boolean
        Public Property UnformattedLength As Integer = 10
        ' In a grid, the cell receives UnformattedValue instead of FormattedValue.
        Public Property GridReturnUnformatted As Boolean
        Public Property BackColorOnFocus As Color = Color.FromArgb(240, 248, 255)
        Public Property BackColorOnUnEditable As Color = Color.LemonChiffon
        Public Property ChangeBackColorOnFocus As Boolean
        ' Pasted text always loses what an amount cannot hold, tabs and newlines included.
        Public Property StripTabsFromClipboardText As Boolean = True
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        ' Set by the designers; kept only.
        Public Shadows Property AutoCompleteCustomSource As Boolean
        Public Shadows Property Lines As Boolean
        Public Shadows Property AutoCompleteSource As Boolean

        Public Sub New()
            TabStop = True
        End Sub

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

        Private Function Amount(ByRef d As Decimal) As Boolean
            Return Decimal.TryParse(Text.Replace("$", ""), d)
        End Function

        Private Function FormatAmount(d As Decimal) As String
            Return If(d < 0, "-", "") & If(DisplayDollarSign, "$", "") & Math.Abs(d).ToString(If(DisplayCommas, "N", "F") & MoneyPrecision)
        End Function

        ' The amount as shown: commas and dollar sign as set; blank or zero when empty.
        Public Property FormattedValue As String
            Get
                Dim d As Decimal
                If Amount(d) Then Return FormatAmount(d)
                Return If(DisplayZeroWhenEmpty, FormatAmount(0D), "")
            End Get
            Set(value As String)
                Text = value
                Text = FormattedValue
            End Set
        End Property

        ' The plain amount, e.g. "1234.50".
        Public Property ClipText As String
            Get
                Dim d As Decimal
                Return If(Amount(d), d.ToString("F" & MoneyPrecision), "")
            End Get
            Set(value As String)
                FormattedValue = value
            End Set
        End Property

        ' The amount in cents (MoneyPrecision implied decimals), zero-filled to UnformattedLength, e.g. "0000123450".
        Public Property UnformattedValue As String
            Get
                Dim d As Decimal
                Amount(d)
                Dim digits As String = Math.Round(Math.Abs(d) * CDec(10 ^ MoneyPrecision)).ToString("0")
                Return If(d < 0, "-" & digits.PadLeft(UnformattedLength - 1, "0"c), digits.PadLeft(UnformattedLength, "0"c))
            End Get
            Set(value As String)
                Dim d As Decimal
                If Decimal.TryParse(value, d) Then FormattedValue = (d / CDec(10 ^ MoneyPrecision)).ToString()
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char = e.KeyChar
            If Not (Char.IsControl(c) OrElse Char.IsDigit(c) OrElse (c = "."c AndAlso MoneyPrecision > 0) OrElse (c = "-"c AndAlso AllowNegativeNumbers)) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If (keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert)) AndAlso Not [ReadOnly] AndAlso Clipboard.ContainsText() Then
                SelectedText = New String(Clipboard.GetText().Where(Function(ch) Char.IsDigit(ch) OrElse ".-".IndexOf(ch) >= 0).ToArray())
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ' With MaxMinErrorChecking an amount outside MinAmount..MaxAmount keeps the focus.
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            Dim d As Decimal
            If MaxMinErrorChecking AndAlso Amount(d) AndAlso (d > MaxAmount OrElse d < MinAmount) Then e.Cancel = True
            MyBase.OnValidating(e)
        End Sub

        ' The amount is formatted when the user leaves the box after typing in it, not when a closing form
        ' validates a box the user never entered.
        Private _Typed As Boolean

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Focused Then _Typed = True
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnValidated(e As EventArgs)
            If _Typed Then
                _Typed = False
                Text = FormattedValue
            End If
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

        Public Overrides Function GetEditingControlFormattedValue(context As DataGridViewDataErrorContexts) As Object
            Return If(GridReturnUnformatted, UnformattedValue, FormattedValue)
        End Function
    End Class
End Namespace
