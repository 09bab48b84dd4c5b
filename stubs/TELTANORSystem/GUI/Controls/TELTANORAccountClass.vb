' Stand-in for the maker's TELTANORAccountClass: a GL account-class entry box. The account is FldCount fields of
' FldLen characters, each followed by its FldDelimiter; ClipText is the account without delimiters.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORAccountClass
        Inherits TELTANORComboBox

        Private _FldLen() As Integer = {}
        Private _FldDelimiter() As Char = {}
        Private _FldNumeric() As Boolean = {}
        Private _BackColorBeforeFocus As Color

        ' Raised when the user asks for the account look-up (F2) and AllowLookUp is set.
        Public Event RequestLookUp(sender As Object, e As EventArgs)

        Public Property AcctTitle As String
        Public Property DataName As String
        Public Property AllowLookUp As Boolean
        Public Property AllowPseudo As Boolean
        Public Property AllowQuestionMark As Boolean
        Public Property AllowQuestionMarksHistory As Boolean
        Public Property AllowDropList As Boolean
        Public Property FldPresetAllFields As String
        Public Property PromptChar As Char = "_"c
        Public Property BackColorOnFocus As Color = Color.FromArgb(240, 248, 255)
        Public Property ChangeBackColorOnFocus As Boolean
        ' In pseudo mode a pseudo code is typed as free text instead of an account.
        Public Property PseudoMode As Boolean

        Public Property FldCount As Integer
            Get
                Return _FldLen.Length
            End Get
            Set(value As Integer)
                ReDim Preserve _FldLen(value - 1), _FldDelimiter(value - 1), _FldNumeric(value - 1)
            End Set
        End Property

        Public ReadOnly Property FldLen As Integer()
            Get
                Return _FldLen
            End Get
        End Property

        Public ReadOnly Property FldDelimiter As Char()
            Get
                Return _FldDelimiter
            End Get
        End Property

        Public ReadOnly Property FldNumeric As Boolean()
            Get
                Return _FldNumeric
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        Public Property FormattedText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property ClipText As String
            Get
                If PseudoMode OrElse FldCount = 0 Then Return Text
                Dim s As String = Text
                For Each d As Char In _FldDelimiter
                    If d <> ControlChars.NullChar Then s = s.Replace(d, "")
                Next
                Return s.Replace(PromptChar, " "c)
            End Get
            Set(value As String)
                Text = If(PseudoMode, value, FormatAccount(value, _FldLen, _FldDelimiter, PromptChar))
            End Set
        End Property

        ' Fits the fields' lengths to the entry.
        Public Sub Setup()
            If FldCount > 0 Then MaxLength = FormatAccount("", _FldLen, _FldDelimiter, PromptChar).Length
        End Sub

        Public Sub ToggleAccountMode()
            If Not AllowPseudo AndAlso Not PseudoMode Then Return
            PseudoMode = Not PseudoMode
            Text = ""
        End Sub

        ' Splits raw into the fields (padding with prompt) and joins them with their delimiters.
        Friend Shared Function FormatAccount(raw As String, lens() As Integer, delims() As Char, prompt As Char) As String
            If lens.Length = 0 Then Return raw
            Dim sb As New System.Text.StringBuilder()
            Dim pos As Integer = 0
            raw = If(raw, "")
            For i As Integer = 0 To lens.Length - 1
                Dim part As String = If(pos < raw.Length, raw.Substring(pos, Math.Min(lens(i), raw.Length - pos)), "")
                sb.Append(part.PadRight(lens(i), prompt))
                If delims(i) <> ControlChars.NullChar Then sb.Append(delims(i))
                pos += lens(i)
            Next
            Return sb.ToString().TrimEnd(delims.Where(Function(d) d <> ControlChars.NullChar).ToArray())
        End Function

        ' Numeric fields take digits (and "?" when AllowQuestionMark).
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Not PseudoMode AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso Not (e.KeyChar = "?"c AndAlso AllowQuestionMark) Then
                Dim pos As Integer = SelectionStart
                For i As Integer = 0 To FldCount - 1
                    If pos < _FldLen(i) Then
                        If _FldNumeric(i) Then e.Handled = True
                        Exit For
                    End If
                    pos -= _FldLen(i) + If(_FldDelimiter(i) = ControlChars.NullChar, 0, 1)
                Next
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.F2 AndAlso AllowLookUp Then RaiseEvent RequestLookUp(Me, EventArgs.Empty)
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            If ChangeBackColorOnFocus AndAlso Editable Then
                _BackColorBeforeFocus = BackColor
                BackColor = BackColorOnFocus
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If ChangeBackColorOnFocus AndAlso Editable Then BackColor = _BackColorBeforeFocus
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
