' A user control that edits a set of up to five short numeric codes, one per text box. Values come
' in through SetValues and go out through GetValues or GetValuesAsString, and each box is passed
' through FormatNumericTextBox on the way. The button normalizes the boxes and then opens a
' selector dialog. That dialog pulls the current codes through its SetupData event and pushes
' chosen codes back through its ReturnData event. Typing is limited to digits and backspace.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

Public Class ucRetSysOrig
    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers below attach to whichever
    ''' dialog instance is assigned here; a new one is assigned on each button click.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
    Public Sub ClearField()
        qtbRetSys1.Clear()
        qtbRetSys2.Clear()
        qtbRetSys3.Clear()
        qtbRetSys4.Clear()
        qtbRetSys5.Clear()
    End Sub
    ''' <summary>
    ''' Clearing first means boxes past the end of the array stay empty, and a null array leaves all
    ''' five blank. For example, a two-element array fills boxes 1 and 2 and empties boxes 3 to 5.
    ''' </summary>
    Public Sub SetValues(values() As String)
        ClearField()

        If (values Is Nothing) = False Then
            ' After the colon, the call is still part of the single-line If, so a box is formatted
            ' only when its element exists.
            If values.Length > 0 Then qtbRetSys1.Text = values(0) : FormatNumericTextBox(qtbRetSys1)
            If values.Length > 1 Then qtbRetSys2.Text = values(1) : FormatNumericTextBox(qtbRetSys2)
            If values.Length > 2 Then qtbRetSys3.Text = values(2) : FormatNumericTextBox(qtbRetSys3)
            If values.Length > 3 Then qtbRetSys4.Text = values(3) : FormatNumericTextBox(qtbRetSys4)
            If values.Length > 4 Then qtbRetSys5.Text = values(4) : FormatNumericTextBox(qtbRetSys5)
        End If

    End Sub
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim result(4) As String
        result(0) = FormatNumericTextBox(qtbRetSys1)
        result(1) = FormatNumericTextBox(qtbRetSys2)
        result(2) = FormatNumericTextBox(qtbRetSys3)
        result(3) = FormatNumericTextBox(qtbRetSys4)
        result(4) = FormatNumericTextBox(qtbRetSys5)
        ' Padding happens by default, so a blank box yields two spaces rather than an empty
        ' string.
        If padvalues Then
            For idx As Integer = 0 To result.Length - 1
                result(idx) = result(idx).PadRight(2)
            Next
        End If

        Return result
    End Function
    Public Function GetValuesAsString() As String
        Dim values() As String = New String(4) {}
        values(0) = FormatNumericTextBox(qtbRetSys1)
        values(1) = FormatNumericTextBox(qtbRetSys2)
        values(2) = FormatNumericTextBox(qtbRetSys3)
        values(3) = FormatNumericTextBox(qtbRetSys4)
        values(4) = FormatNumericTextBox(qtbRetSys5)
        For idx As Integer = 0 To values.Length - 1
            values(idx) = values(idx).PadRight(2)
        Next
        ' PadRight pads but never truncates. Inputs of "1" and "23" with three blanks give "1 23"
        ' followed by six spaces, ten characters in all.
        Return Join(values, "").PadRight(10)
    End Function

    Private Sub NumericKeyPressCheck(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qtbRetSys1.KeyPress, qtbRetSys2.KeyPress, qtbRetSys3.KeyPress, qtbRetSys4.KeyPress, qtbRetSys5.KeyPress
        ' Codes 48 to 57 are the digits 0 to 9, and any other key is swallowed. The next line must
        ' come after this one so that backspace (8) is let back through.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub
    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles qtbRetSys1.Enter, qtbRetSys2.Enter, qtbRetSys3.Enter, qtbRetSys4.Enter, qtbRetSys5.Enter
        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        ' Selecting all on entry lets typing replace the whole code.
        If tb IsNot Nothing Then tb.SelectAll()
    End Sub

    Private Sub btnRetSysSelections_Click(sender As System.Object, e As System.EventArgs) Handles btnRetSysSelections.Click
        Dim values(4) As String


        ' Non-blank entries are trimmed and fixed to two characters with '0' fill before the
        ' dialog reads them. Blank boxes stay blank.
        If Trim(qtbRetSys1.Text) = "" Then values(0) = "" Else values(0) = GetFixedLengthString(Trim(qtbRetSys1.Text), 2, "0"c, False)
        If Trim(qtbRetSys2.Text) = "" Then values(1) = "" Else values(1) = GetFixedLengthString(Trim(qtbRetSys2.Text), 2, "0"c, False)
        If Trim(qtbRetSys3.Text) = "" Then values(2) = "" Else values(2) = GetFixedLengthString(Trim(qtbRetSys3.Text), 2, "0"c, False)
        If Trim(qtbRetSys4.Text) = "" Then values(3) = "" Else values(3) = GetFixedLengthString(Trim(qtbRetSys4.Text), 2, "0"c, False)
        If Trim(qtbRetSys5.Text) = "" Then values(4) = "" Else values(4) = GetFixedLengthString(Trim(qtbRetSys5.Text), 2, "0"c, False)

        qtbRetSys1.Text = values(0)
        qtbRetSys2.Text = values(1)
        qtbRetSys3.Text = values(2)
        qtbRetSys4.Text = values(3)
        qtbRetSys5.Text = values(4)

        _SelectorForm = New frmMasterFileSelectOrig("useevents", "ret system", False)
        _SelectorForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        _SelectorForm.Dispose()

    End Sub
    ''' <summary>
    ''' Boxes with no matching element keep their current text, unlike SetValues, which clears them
    ''' first.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then qtbRetSys1.Text = s(0)
        If s.Length > 1 Then qtbRetSys2.Text = s(1)
        If s.Length > 2 Then qtbRetSys3.Text = s(2)
        If s.Length > 3 Then qtbRetSys4.Text = s(3)
        If s.Length > 4 Then qtbRetSys5.Text = s(4)
        FormatNumericTextBox(qtbRetSys1)
        FormatNumericTextBox(qtbRetSys2)
        FormatNumericTextBox(qtbRetSys3)
        FormatNumericTextBox(qtbRetSys4)
        FormatNumericTextBox(qtbRetSys5)
    End Sub

    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        ' ReDim discards whatever array the dialog passed in and always hands back five slots, so
        ' itemCount is 5.
        ReDim s(4)
        itemCount = s.Length
        s(0) = FormatNumericTextBox(qtbRetSys1)
        s(1) = FormatNumericTextBox(qtbRetSys2)
        s(2) = FormatNumericTextBox(qtbRetSys3)
        s(3) = FormatNumericTextBox(qtbRetSys4)
        s(4) = FormatNumericTextBox(qtbRetSys5)
    End Sub

    Private Sub ucRetSys_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        btnRetSysSelections.Image = GetTELTANORIcon("icoPROPS16").ToBitmap()
        btnRetSysSelections.Text = ""
        ' Any values set before the control first loads are cleared here.
        ClearField()
    End Sub
End Class
