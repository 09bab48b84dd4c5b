' A user control that edits ten pay schedule codes, one text box per array index from 0 to 9.
' Codes come in through SetValues or the selector form's ReturnData event. They go out through
' GetValues, GetValuesAsString or the SetupData event. Clicking the selection button trims every
' box and opens a modal selector form. That form pulls the current codes through SetupData and
' pushes chosen codes back through ReturnData.
Imports TELTANORSystem.GUI.Controls
Public Class ucPayScheduleOrig
    ' user control for standard postional Pay Schedules codes
    '  - reflects the in place HR / ART format

    Dim WithEvents _SelectorForm As frmMasterFileSelectOrig

#Region "Constants"

    Private Const FLEN As Integer = 6 ' fixed field length
    ''' <summary>
    ''' Upper array bound, so arrays declared with it hold ten elements, one per text box.
    ''' </summary>
    Private Const FBOUND As Integer = 9

#End Region

#Region "Public Methods"
    Public Sub ClearField()
        qtbPaySchedule1.Clear()
        qtbPaySchedule2.Clear()
        qtbPaySchedule3.Clear()
        qtbPaySchedule4.Clear()
        qtbPaySchedule5.Clear()
        qtbPaySchedule6.Clear()
        qtbPaySchedule7.Clear()
        qtbPaySchedule8.Clear()
        qtbPaySchedule9.Clear()
        qtbPaySchedule10.Clear()
    End Sub
    ''' <summary>
    ''' Clears first, so boxes past the end of a short array end up empty; for example, a
    ''' three-element array fills boxes 1 to 3 and blanks 4 to 10. Nothing leaves every box cleared,
    ''' and elements after the tenth are ignored.
    ''' </summary>
    Public Sub SetValues(values As String())
        ClearField()
        If values IsNot Nothing Then
            If values.Length > 0 Then
                qtbPaySchedule1.Text = Trim(values(0))
            End If
            If values.Length > 1 Then
                qtbPaySchedule2.Text = Trim(values(1))
            End If
            If values.Length > 2 Then
                qtbPaySchedule3.Text = Trim(values(2))
            End If
            If values.Length > 3 Then
                qtbPaySchedule4.Text = Trim(values(3))
            End If
            If values.Length > 4 Then
                qtbPaySchedule5.Text = Trim(values(4))
            End If
            If values.Length > 5 Then
                qtbPaySchedule6.Text = Trim(values(5))
            End If
            If values.Length > 6 Then
                qtbPaySchedule7.Text = Trim(values(6))
            End If
            If values.Length > 7 Then
                qtbPaySchedule8.Text = Trim(values(7))
            End If
            If values.Length > 8 Then
                qtbPaySchedule9.Text = Trim(values(8))
            End If
            If values.Length > 9 Then
                qtbPaySchedule10.Text = Trim(values(9))
            End If
        End If
    End Sub

    ''' <summary>
    ''' With padvalues True each trimmed code is right-padded to FLEN, so "12" becomes "12" plus
    ''' four spaces. PadRight never truncates, so a code longer than six characters comes back
    ''' unchanged.
    ''' </summary>
    Public Function GetValues(Optional padvalues As Boolean = True) As String()

        Dim s(FBOUND) As String

        s(0) = Trim(qtbPaySchedule1.Text)
        s(1) = Trim(qtbPaySchedule2.Text)
        s(2) = Trim(qtbPaySchedule3.Text)
        s(3) = Trim(qtbPaySchedule4.Text)
        s(4) = Trim(qtbPaySchedule5.Text)
        s(5) = Trim(qtbPaySchedule6.Text)
        s(6) = Trim(qtbPaySchedule7.Text)
        s(7) = Trim(qtbPaySchedule8.Text)
        s(8) = Trim(qtbPaySchedule9.Text)
        s(9) = Trim(qtbPaySchedule10.Text)

        If padvalues Then
            'pad the string values to the right to preserve tied formatting
            For i As Integer = 0 To s.Length - 1
                s(i) = s(i).PadRight(FLEN)
            Next
        End If

        Return s

    End Function


    Public Function GetValuesAsString() As String

        Dim s(FBOUND) As String

        s(0) = Trim(qtbPaySchedule1.Text)
        s(1) = Trim(qtbPaySchedule2.Text)
        s(2) = Trim(qtbPaySchedule3.Text)
        s(3) = Trim(qtbPaySchedule4.Text)
        s(4) = Trim(qtbPaySchedule5.Text)
        s(5) = Trim(qtbPaySchedule6.Text)
        s(6) = Trim(qtbPaySchedule7.Text)
        s(7) = Trim(qtbPaySchedule8.Text)
        s(8) = Trim(qtbPaySchedule9.Text)
        s(9) = Trim(qtbPaySchedule10.Text)

        'pad the string values to the right to preserve tied formatting
        For i As Integer = 0 To s.Length - 1
            s(i) = s(i).PadRight(FLEN)
        Next

        ' Each piece is already at least six characters, so the joined string is at least 60 long.
        ' For example, ten codes "A1" start at offsets 0, 6, 12 and so on up to 54.
        Return Join(s, "").PadRight(s.Length * FLEN)

    End Function

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Rejects any key outside ASCII 48 to 57, the digits 0 to 9. Backspace (8) falls outside that
    ''' range, so it must be re-allowed after the first test.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'prevents a user from entering a letter in the field
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        'Deals with BackSpace
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    ''' <summary>
    ''' Selects the whole code when a box gains focus, so typing replaces it. TryCast skips senders
    ''' that are not TELTANORTextBox.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbPaySchedule2.Enter, qtbPaySchedule3.Enter, qtbPaySchedule4.Enter, qtbPaySchedule5.Enter _
        , qtbPaySchedule8.Enter, qtbPaySchedule9.Enter, qtbPaySchedule10.Enter, qtbPaySchedule1.Enter, qtbPaySchedule6.Enter, qtbPaySchedule7.Enter

        Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If qtb IsNot Nothing Then
            qtb.SelectAll()
        End If

    End Sub

    Private Sub btnPayScheduleSelections_Click(sender As Object, e As EventArgs) Handles btnPayScheduleSelections.Click
        Dim s(FBOUND) As String

        s(0) = Trim(qtbPaySchedule1.Text)
        s(1) = Trim(qtbPaySchedule2.Text)
        s(2) = Trim(qtbPaySchedule3.Text)
        s(3) = Trim(qtbPaySchedule4.Text)
        s(4) = Trim(qtbPaySchedule5.Text)
        s(5) = Trim(qtbPaySchedule6.Text)
        s(6) = Trim(qtbPaySchedule7.Text)
        s(7) = Trim(qtbPaySchedule8.Text)
        s(8) = Trim(qtbPaySchedule9.Text)
        s(9) = Trim(qtbPaySchedule10.Text)

        ' Writes the trimmed codes back so the boxes show no surrounding spaces before the
        ' selector opens.
        qtbPaySchedule1.Text = s(0)
        qtbPaySchedule2.Text = s(1)
        qtbPaySchedule3.Text = s(2)
        qtbPaySchedule4.Text = s(3)
        qtbPaySchedule5.Text = s(4)
        qtbPaySchedule6.Text = s(5)
        qtbPaySchedule7.Text = s(6)
        qtbPaySchedule8.Text = s(7)
        qtbPaySchedule9.Text = s(8)
        qtbPaySchedule10.Text = s(9)

        ' The assignment to the WithEvents field wires the two handlers below to this new form.
        ' ShowDialog blocks until the form closes, and the form is disposed straight after.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "pay schedule", True)
        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()
    End Sub

    ''' <summary>
    ''' Only boxes with a matching element are overwritten; the others keep their text, unlike
    ''' SetValues, which clears first. Two returned codes change boxes 1 and 2 only.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then qtbPaySchedule1.Text = Trim(s(0))
        If s.Length > 1 Then qtbPaySchedule2.Text = Trim(s(1))
        If s.Length > 2 Then qtbPaySchedule3.Text = Trim(s(2))
        If s.Length > 3 Then qtbPaySchedule4.Text = Trim(s(3))
        If s.Length > 4 Then qtbPaySchedule5.Text = Trim(s(4))
        If s.Length > 5 Then qtbPaySchedule6.Text = Trim(s(5))
        If s.Length > 6 Then qtbPaySchedule7.Text = Trim(s(6))
        If s.Length > 7 Then qtbPaySchedule8.Text = Trim(s(7))
        If s.Length > 8 Then qtbPaySchedule9.Text = Trim(s(8))
        If s.Length > 9 Then qtbPaySchedule10.Text = Trim(s(9))
    End Sub

    ''' <summary>
    ''' ReDim replaces the caller's array through ByRef with a ten-element one, and itemCount
    ''' reports 10. The array is then filled with the trimmed box texts, which are also written back
    ''' to the boxes.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        ReDim s(FBOUND)
        itemCount = s.Length

        s(0) = Trim(qtbPaySchedule1.Text)
        s(1) = Trim(qtbPaySchedule2.Text)
        s(2) = Trim(qtbPaySchedule3.Text)
        s(3) = Trim(qtbPaySchedule4.Text)
        s(4) = Trim(qtbPaySchedule5.Text)
        s(5) = Trim(qtbPaySchedule6.Text)
        s(6) = Trim(qtbPaySchedule7.Text)
        s(7) = Trim(qtbPaySchedule8.Text)
        s(8) = Trim(qtbPaySchedule9.Text)
        s(9) = Trim(qtbPaySchedule10.Text)

        qtbPaySchedule1.Text = s(0)
        qtbPaySchedule2.Text = s(1)
        qtbPaySchedule3.Text = s(2)
        qtbPaySchedule4.Text = s(3)
        qtbPaySchedule5.Text = s(4)
        qtbPaySchedule6.Text = s(5)
        qtbPaySchedule7.Text = s(6)
        qtbPaySchedule8.Text = s(7)
        qtbPaySchedule9.Text = s(8)
        qtbPaySchedule10.Text = s(9)

    End Sub


#End Region

    ''' <summary>
    ''' The button shows an icon instead of text, and the control starts with all ten boxes empty.
    ''' </summary>
    Private Sub ucPaySchedule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnPayScheduleSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
        btnPayScheduleSelections.Text = ""
        ClearField()

    End Sub
End Class
