' A user control with ten numeric code boxes, of which the first Count are shown, plus a button
' that opens a selector dialog. SetValues fills the boxes from an array. GetValues and
' GetValuesAsString read the visible boxes back, passing each one through FormatNumericTextBox
' first. The selector is held in a WithEvents field, so its SetupData event can pull the current
' visible codes and its ReturnData event can push chosen codes back into the boxes. Typing is
' limited to digits and backspace, and entering a box selects its text.
Imports System.ComponentModel
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Public Class ucPayCodes
    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers below attach to each new
    ''' selector assigned in the button click. The field is replaced on every click.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig


    ''' <summary>
    ''' DefaultValue matches the field initializer of 10, so the designer only writes Count into
    ''' form code when it is set to something else.
    ''' </summary>
    <Browsable(True), DefaultValue(10), Category("Custom")>
    Public Property Count As Integer
        Get
            Return _Count
        End Get
        Set(ByVal value As Integer)
            ' The raw value is stored first, and an out-of-range value is then overwritten by Case
            ' Else.
            _Count = value
            ' Each case N sizes the control to end one pixel past box N, shows boxes 1 to N and
            ' hides the rest, so the visible boxes form a leading run.
            Select Case value
                Case 1
                    Me.Width = Me.qtbPayCode1.Left + Me.qtbPayCode1.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = False
                    Me.qtbPayCode3.Visible = False
                    Me.qtbPayCode4.Visible = False
                    Me.qtbPayCode5.Visible = False
                    Me.qtbPayCode6.Visible = False
                    Me.qtbPayCode7.Visible = False
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 2
                    Me.Width = Me.qtbPayCode2.Left + Me.qtbPayCode2.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = False
                    Me.qtbPayCode4.Visible = False
                    Me.qtbPayCode5.Visible = False
                    Me.qtbPayCode6.Visible = False
                    Me.qtbPayCode7.Visible = False
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 3
                    ' With qtbPayCode3 at Left 60 and Width 25, the control becomes 60 + 25 + 1 =
                    ' 86 pixels wide.
                    Me.Width = Me.qtbPayCode3.Left + Me.qtbPayCode3.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = False
                    Me.qtbPayCode5.Visible = False
                    Me.qtbPayCode6.Visible = False
                    Me.qtbPayCode7.Visible = False
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 4
                    Me.Width = Me.qtbPayCode4.Left + Me.qtbPayCode4.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = False
                    Me.qtbPayCode6.Visible = False
                    Me.qtbPayCode7.Visible = False
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 5
                    Me.Width = Me.qtbPayCode5.Left + Me.qtbPayCode5.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = True
                    Me.qtbPayCode6.Visible = False
                    Me.qtbPayCode7.Visible = False
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 6
                    Me.Width = Me.qtbPayCode6.Left + Me.qtbPayCode6.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = True
                    Me.qtbPayCode6.Visible = True
                    Me.qtbPayCode7.Visible = False
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 7
                    Me.Width = Me.qtbPayCode7.Left + Me.qtbPayCode7.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = True
                    Me.qtbPayCode6.Visible = True
                    Me.qtbPayCode7.Visible = True
                    Me.qtbPayCode8.Visible = False
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 8
                    Me.Width = Me.qtbPayCode8.Left + Me.qtbPayCode8.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = True
                    Me.qtbPayCode6.Visible = True
                    Me.qtbPayCode7.Visible = True
                    Me.qtbPayCode8.Visible = True
                    Me.qtbPayCode9.Visible = False
                    Me.qtbPayCode10.Visible = False
                Case 9
                    Me.Width = Me.qtbPayCode9.Left + Me.qtbPayCode9.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = True
                    Me.qtbPayCode6.Visible = True
                    Me.qtbPayCode7.Visible = True
                    Me.qtbPayCode8.Visible = True
                    Me.qtbPayCode9.Visible = True
                    Me.qtbPayCode10.Visible = False
                Case 10
                    Me.Width = Me.qtbPayCode10.Left + Me.qtbPayCode10.Width + 1
                    Me.qtbPayCode1.Visible = True
                    Me.qtbPayCode2.Visible = True
                    Me.qtbPayCode3.Visible = True
                    Me.qtbPayCode4.Visible = True
                    Me.qtbPayCode5.Visible = True
                    Me.qtbPayCode6.Visible = True
                    Me.qtbPayCode7.Visible = True
                    Me.qtbPayCode8.Visible = True
                    Me.qtbPayCode9.Visible = True
                    Me.qtbPayCode10.Visible = True
                ' A value below 1 or above 10 stores 10 without changing width or visibility.
                ' Count therefore stays between 1 and 10, so the array sizing in GetValues,
                ' GetValuesAsString and the SetupData handler never gets a negative bound.
                Case Else
                    _Count = 10
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Backing field for Count. It starts at 10 to match the designer default.
    ''' </summary>
    Private _Count As Integer = 10

    ''' <summary>
    ''' Empties all ten boxes, hidden ones included.
    ''' </summary>
    Public Sub ClearField()
        Me.qtbPayCode1.Clear()
        Me.qtbPayCode2.Clear()
        Me.qtbPayCode3.Clear()
        Me.qtbPayCode4.Clear()
        Me.qtbPayCode5.Clear()
        Me.qtbPayCode6.Clear()
        Me.qtbPayCode7.Clear()
        Me.qtbPayCode8.Clear()
        Me.qtbPayCode9.Clear()
        Me.qtbPayCode10.Clear()
    End Sub

    ''' <summary>
    ''' Fills the boxes in order from the array without looking at Count, so codes can land in
    ''' hidden boxes. Only the first ten entries are used.
    ''' </summary>
    Public Sub SetValues(ByVal values As String())
        ' Clearing first means a shorter array leaves the remaining boxes blank instead of keeping
        ' older codes.
        Me.ClearField()
        ' A Nothing array therefore leaves every box empty.
        If values Is Nothing Then Exit Sub

        If values.Length > 0 Then
            Me.qtbPayCode1.Text = values(0)
            ' FormatNumericTextBox is called right after each assignment, so the box shows the
            ' formatted form of the supplied code.
            FormatNumericTextBox(Me.qtbPayCode1)
        End If

        If values.Length > 1 Then
            Me.qtbPayCode2.Text = values(1)
            FormatNumericTextBox(Me.qtbPayCode2)
        End If

        If values.Length > 2 Then
            Me.qtbPayCode3.Text = values(2)
            FormatNumericTextBox(Me.qtbPayCode3)
        End If

        If values.Length > 3 Then
            Me.qtbPayCode4.Text = values(3)
            FormatNumericTextBox(Me.qtbPayCode4)
        End If

        If values.Length > 4 Then
            Me.qtbPayCode5.Text = values(4)
            FormatNumericTextBox(Me.qtbPayCode5)
        End If

        If values.Length > 5 Then
            Me.qtbPayCode6.Text = values(5)
            FormatNumericTextBox(Me.qtbPayCode6)
        End If

        If values.Length > 6 Then
            Me.qtbPayCode7.Text = values(6)
            FormatNumericTextBox(Me.qtbPayCode7)
        End If

        If values.Length > 7 Then
            Me.qtbPayCode8.Text = values(7)
            FormatNumericTextBox(Me.qtbPayCode8)
        End If

        If values.Length > 8 Then
            Me.qtbPayCode9.Text = values(8)
            FormatNumericTextBox(Me.qtbPayCode9)
        End If

        If values.Length > 9 Then
            Me.qtbPayCode10.Text = values(9)
            FormatNumericTextBox(Me.qtbPayCode10)
        End If
    End Sub

    ''' <summary>
    ''' Returns one entry per visible box, read in order. Each box is passed through
    ''' FormatNumericTextBox, and its result becomes the entry.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        ' Because the setter keeps Count between 1 and 10, the upper bound Count - 1 ranges from 0
        ' to 9 and the array has exactly Count slots.
        Dim values(Count - 1) As String
        If Count > 0 Then
            values(0) = FormatNumericTextBox(Me.qtbPayCode1)
        End If

        If Count > 1 Then
            values(1) = FormatNumericTextBox(Me.qtbPayCode2)
        End If

        If Count > 2 Then
            values(2) = FormatNumericTextBox(Me.qtbPayCode3)
        End If

        If Count > 3 Then
            values(3) = FormatNumericTextBox(Me.qtbPayCode4)
        End If

        If Count > 4 Then
            values(4) = FormatNumericTextBox(Me.qtbPayCode5)
        End If

        If Count > 5 Then
            values(5) = FormatNumericTextBox(Me.qtbPayCode6)
        End If

        If Count > 6 Then
            values(6) = FormatNumericTextBox(Me.qtbPayCode7)
        End If

        If Count > 7 Then
            values(7) = FormatNumericTextBox(Me.qtbPayCode8)
        End If

        If Count > 8 Then
            values(8) = FormatNumericTextBox(Me.qtbPayCode9)
        End If

        If Count > 9 Then
            values(9) = FormatNumericTextBox(Me.qtbPayCode10)
        End If

        ' With padding on, each entry shorter than two characters is right-padded with spaces, so
        ' "7" becomes "7 ". Longer entries are kept whole.
        If padvalues = True Then
            For i As Integer = 0 To Count - 1
                values(i) = values(i).PadRight(2)
            Next
        End If
        GetValues = values
    End Function

    ''' <summary>
    ''' Builds one fixed-width string of the visible codes, two characters per box. Unlike
    ''' GetValues, it pads every time.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(Count - 1) As String
        If Count > 0 Then
            values(0) = FormatNumericTextBox(Me.qtbPayCode1)
        End If

        If Count > 1 Then
            values(1) = FormatNumericTextBox(Me.qtbPayCode2)
        End If

        If Count > 2 Then
            values(2) = FormatNumericTextBox(Me.qtbPayCode3)
        End If

        If Count > 3 Then
            values(3) = FormatNumericTextBox(Me.qtbPayCode4)
        End If

        If Count > 4 Then
            values(4) = FormatNumericTextBox(Me.qtbPayCode5)
        End If

        If Count > 5 Then
            values(5) = FormatNumericTextBox(Me.qtbPayCode6)
        End If

        If Count > 6 Then
            values(6) = FormatNumericTextBox(Me.qtbPayCode7)
        End If

        If Count > 7 Then
            values(7) = FormatNumericTextBox(Me.qtbPayCode8)
        End If

        If Count > 8 Then
            values(8) = FormatNumericTextBox(Me.qtbPayCode9)
        End If

        If Count > 9 Then
            values(9) = FormatNumericTextBox(Me.qtbPayCode10)
        End If

        ' Padding each entry to two characters keeps the codes at even offsets. For example,
        ' formatted values "1", "23" and "" with Count 3 become "1 ", "23" and two spaces.
        For i As Integer = 0 To Count - 1
            values(i) = values(i).PadRight(2)
        Next

        ' Joining those gives "1 23  ", six characters, which equals Count * 2. The final PadRight
        ' cannot shorten an entry longer than two characters, so such input yields a longer
        ' string.
        Return Join(values, "").PadRight(Count * 2)
    End Function

    ''' <summary>
    ''' Shared KeyPress handler for all ten boxes.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbPayCode1.KeyPress, qtbPayCode2.KeyPress, qtbPayCode3.KeyPress, qtbPayCode4.KeyPress, qtbPayCode5.KeyPress, qtbPayCode6.KeyPress, qtbPayCode7.KeyPress, qtbPayCode8.KeyPress, qtbPayCode9.KeyPress, qtbPayCode10.KeyPress
        ' Character codes 48 to 57 are the digits 0 to 9. Anything else, such as "a" (97), is
        ' marked handled and never reaches the box.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        ' Backspace
        If Asc(e.KeyChar) = 8 Then
            ' Backspace (8) is allowed again after the digit test rejected it. Other control keys
            ' stay blocked.
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared Enter handler. It selects the box's whole text so that typing replaces the existing
    ''' code instead of appending to it.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbPayCode10.Enter, qtbPayCode9.Enter, qtbPayCode8.Enter, qtbPayCode7.Enter, qtbPayCode6.Enter, qtbPayCode5.Enter, qtbPayCode4.Enter, qtbPayCode3.Enter, qtbPayCode2.Enter, qtbPayCode1.Enter
        ' TryCast returns Nothing for any sender that is not this text box type, and the check
        ' below skips that case.
        Dim temp As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If temp IsNot Nothing Then
            temp.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Formats every box, then shows the selector modally and disposes it once it closes. In
    ''' between, the selector exchanges data through the SetupData and ReturnData handlers.
    ''' </summary>
    Private Sub btnPayCodeSelections_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPayCodeSelections.Click
        ' Formatting runs on all ten boxes, hidden ones included, before the selector is created
        ' and asks for the current codes.
        FormatNumericTextBox(Me.qtbPayCode1)
        FormatNumericTextBox(Me.qtbPayCode2)
        FormatNumericTextBox(Me.qtbPayCode3)
        FormatNumericTextBox(Me.qtbPayCode4)
        FormatNumericTextBox(Me.qtbPayCode5)
        FormatNumericTextBox(Me.qtbPayCode6)
        FormatNumericTextBox(Me.qtbPayCode7)
        FormatNumericTextBox(Me.qtbPayCode8)
        FormatNumericTextBox(Me.qtbPayCode9)
        FormatNumericTextBox(Me.qtbPayCode10)
        ' Assigning the WithEvents field is what attaches the two selector handlers to this new
        ' instance.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "pay code", False)
        _SelectorForm.ShowDialog()
        ' ShowDialog blocks until the selector closes, so Dispose only runs after it is done.
        _SelectorForm.Dispose()
    End Sub


    ''' <summary>
    ''' Receives the chosen codes from the selector and writes them into the boxes in order.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        ' Unlike SetValues, nothing is cleared here, so boxes past the end of the array keep
        ' whatever they held. Entries past the tenth are ignored, and the array is not checked
        ' against Count, so hidden boxes can be filled.
        If s.Length > 0 Then
            Me.qtbPayCode1.Text = s(0)
        End If

        If s.Length > 1 Then
            Me.qtbPayCode2.Text = s(1)
        End If

        If s.Length > 2 Then
            Me.qtbPayCode3.Text = s(2)
        End If

        If s.Length > 3 Then
            Me.qtbPayCode4.Text = s(3)
        End If

        If s.Length > 4 Then
            Me.qtbPayCode5.Text = s(4)
        End If

        If s.Length > 5 Then
            Me.qtbPayCode6.Text = s(5)
        End If

        If s.Length > 6 Then
            Me.qtbPayCode7.Text = s(6)
        End If

        If s.Length > 7 Then
            Me.qtbPayCode8.Text = s(7)
        End If

        If s.Length > 8 Then
            Me.qtbPayCode9.Text = s(8)
        End If

        If s.Length > 9 Then
            Me.qtbPayCode10.Text = s(9)
        End If

        ' All ten boxes are formatted after assignment, including ones this call did not change.
        FormatNumericTextBox(Me.qtbPayCode1)
        FormatNumericTextBox(Me.qtbPayCode2)
        FormatNumericTextBox(Me.qtbPayCode3)
        FormatNumericTextBox(Me.qtbPayCode4)
        FormatNumericTextBox(Me.qtbPayCode5)
        FormatNumericTextBox(Me.qtbPayCode6)
        FormatNumericTextBox(Me.qtbPayCode7)
        FormatNumericTextBox(Me.qtbPayCode8)
        FormatNumericTextBox(Me.qtbPayCode9)
        FormatNumericTextBox(Me.qtbPayCode10)

    End Sub

    ''' <summary>
    ''' Supplies the selector with the current codes through the ByRef parameters.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        ' ReDim replaces whatever array the caller passed with a new one of Count slots, and
        ' itemCount tells the selector how many entries to expect.
        ReDim s(Count - 1)
        itemCount = Count
        If Count > 0 Then
            ' Each visible box is formatted, and its formatted result is what the selector
            ' receives.
            s(0) = FormatNumericTextBox(Me.qtbPayCode1)
        End If

        If Count > 1 Then
            s(1) = FormatNumericTextBox(Me.qtbPayCode2)
        End If

        If Count > 2 Then
            s(2) = FormatNumericTextBox(Me.qtbPayCode3)
        End If

        If Count > 3 Then
            s(3) = FormatNumericTextBox(Me.qtbPayCode4)
        End If

        If Count > 4 Then
            s(4) = FormatNumericTextBox(Me.qtbPayCode5)
        End If

        If Count > 5 Then
            s(5) = FormatNumericTextBox(Me.qtbPayCode6)
        End If

        If Count > 6 Then
            s(6) = FormatNumericTextBox(Me.qtbPayCode7)
        End If

        If Count > 7 Then
            s(7) = FormatNumericTextBox(Me.qtbPayCode8)
        End If

        If Count > 8 Then
            s(8) = FormatNumericTextBox(Me.qtbPayCode9)
        End If

        If Count > 9 Then
            s(9) = FormatNumericTextBox(Me.qtbPayCode10)
        End If
    End Sub

    ''' <summary>
    ''' Runs when the control loads.
    ''' </summary>
    Private Sub ucPayCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The button shows an icon fetched by name and no text.
        Me.btnPayCodeSelections.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
        Me.btnPayCodeSelections.Text = ""
        ' The boxes are left as they are, so codes placed by SetValues before the control first
        ' loads stay.

    End Sub
End Class
