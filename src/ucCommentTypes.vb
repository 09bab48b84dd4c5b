' A user control that edits a fixed set of ten short comment-type codes, one per text box, and
' moves them in and out as string arrays. Callers load the boxes with SetValues and read them back
' with GetValues or GetValuesAsString, which trim and pad each entry to at least two characters.
' The selection button normalises the boxes and then opens a modal selector form. While that
' dialog is open, the form raises SetupData to pull the current ten codes and ReturnData to push
' chosen codes back into the boxes. Box order maps to array index, so box 1 is index 0 and box 10
' is index 9.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls

Public Class ucCommentTypes

#Region "Method to clear fields"

    Public Sub ClearField()
        'clear text boxes
        qtbCommentType1.Clear()
        qtbCommentType2.Clear()
        qtbCommentType3.Clear()
        qtbCommentType4.Clear()
        qtbCommentType5.Clear()
        qtbCommentType6.Clear()
        qtbCommentType7.Clear()
        qtbCommentType8.Clear()
        qtbCommentType9.Clear()
        qtbCommentType10.Clear()

    End Sub

#End Region
#Region "Method to populate field values"
    ''' <summary>
    ''' Clears every box first, so slots beyond the array's length end up empty. A Nothing array
    ''' leaves all ten empty, and entries past index 9 are ignored; for example, a three-item array
    ''' fills boxes 1 to 3 and blanks boxes 4 to 10.
    ''' </summary>
    Public Sub SetValues(values() As String)
        ClearField()
        If values Is Nothing = False Then
            If values.Length > 0 Then
                qtbCommentType1.Text = values(0)
            End If
            If values.Length > 1 Then
                qtbCommentType2.Text = values(1)
            End If
            If values.Length > 2 Then
                qtbCommentType3.Text = values(2)
            End If
            If values.Length > 3 Then
                qtbCommentType4.Text = values(3)
            End If
            If values.Length > 4 Then
                qtbCommentType5.Text = values(4)
            End If
            If values.Length > 5 Then
                qtbCommentType6.Text = values(5)
            End If
            If values.Length > 6 Then
                qtbCommentType7.Text = values(6)
            End If
            If values.Length > 7 Then
                qtbCommentType8.Text = values(7)
            End If
            If values.Length > 8 Then
                qtbCommentType9.Text = values(8)
            End If
            If values.Length > 9 Then
                qtbCommentType10.Text = values(9)
            End If

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Always returns ten trimmed entries in box order. With padvalues left True, each entry is
    ''' right-padded to at least two characters, so "A" becomes "A " and an empty box becomes two
    ''' spaces. PadRight never shortens, so longer text is kept whole.
    ''' </summary>
    Public Function GetValues(Optional padvalues As Boolean = True) As String()
        Dim values(9) As String
        values(0) = Trim(qtbCommentType1.Text)
        values(1) = Trim(qtbCommentType2.Text)
        values(2) = Trim(qtbCommentType3.Text)
        values(3) = Trim(qtbCommentType4.Text)
        values(4) = Trim(qtbCommentType5.Text)
        values(5) = Trim(qtbCommentType6.Text)
        values(6) = Trim(qtbCommentType7.Text)
        values(7) = Trim(qtbCommentType8.Text)
        values(8) = Trim(qtbCommentType9.Text)
        values(9) = Trim(qtbCommentType10.Text)

        If padvalues = True Then
            For i = 0 To values.Length - 1
                values(i) = values(i).PadRight(2)
            Next
        End If
        Return values
    End Function
    ''' <summary>
    ''' Builds one string with two or more characters per box in box order. For example, boxes "A"
    ''' and "B" with the rest empty give "A B " followed by sixteen spaces, twenty characters in
    ''' all.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(9) As String
        values(0) = Trim(qtbCommentType1.Text)
        values(1) = Trim(qtbCommentType2.Text)
        values(2) = Trim(qtbCommentType3.Text)
        values(3) = Trim(qtbCommentType4.Text)
        values(4) = Trim(qtbCommentType5.Text)
        values(5) = Trim(qtbCommentType6.Text)
        values(6) = Trim(qtbCommentType7.Text)
        values(7) = Trim(qtbCommentType8.Text)
        values(8) = Trim(qtbCommentType9.Text)
        values(9) = Trim(qtbCommentType10.Text)

        For i = 0 To values.Length - 1
            values(i) = values(i).PadRight(2)
        Next

        Return Join(values, "").PadRight(20)
    End Function
#Region "Method to check for Numeric entry key presses"
    ''' <summary>
    ''' Accepts key codes 48 to 57, the digits 0 to 9, plus code 8, backspace; every other key is
    ''' marked handled so it is dropped. The backspace test runs second so it can undo the rejection
    ''' from the first test.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'Only allow a backspace or numerals
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub
#End Region
#Region "Methods to select all text when cursor enters text box"
    ''' <summary>
    ''' One handler serves all ten boxes, so tabbing or clicking into a box selects its whole code
    ''' and typing replaces it rather than appending.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbCommentType1.Enter, qtbCommentType2.Enter, qtbCommentType3.Enter, qtbCommentType4.Enter, qtbCommentType5.Enter, qtbCommentType6.Enter, qtbCommentType7.Enter, qtbCommentType8.Enter, qtbCommentType9.Enter, qtbCommentType10.Enter
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb Is Nothing = False Then
            tb.SelectAll()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whatever instance is assigned
    ''' here. Assigning a new form in the click handler moves the event wiring to that instance
    ''' before it is shown.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    'Use the Selector 
    Private Sub btnCommentTypeSelections_Click(sender As System.Object, e As System.EventArgs) Handles btnCommentTypeSelections.Click

        ' Before the selector opens, each non-empty box is rewritten through GetFixedLengthString
        ' with length 2 and a space fill, while blank boxes are set to an empty string rather than
        ' filled.
        Dim d(9) As String

        If Trim(qtbCommentType1.Text) = "" Then
            d(0) = ""
        Else
            d(0) = GetFixedLengthString(Trim(qtbCommentType1.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType2.Text) = "" Then
            d(1) = ""
        Else
            d(1) = GetFixedLengthString(Trim(qtbCommentType2.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType3.Text) = "" Then
            d(2) = ""
        Else
            d(2) = GetFixedLengthString(Trim(qtbCommentType3.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType4.Text) = "" Then
            d(3) = ""
        Else
            d(3) = GetFixedLengthString(Trim(qtbCommentType4.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType5.Text) = "" Then
            d(4) = ""
        Else
            d(4) = GetFixedLengthString(Trim(qtbCommentType5.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType6.Text) = "" Then
            d(5) = ""
        Else
            d(5) = GetFixedLengthString(Trim(qtbCommentType6.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType7.Text) = "" Then
            d(6) = ""
        Else
            d(6) = GetFixedLengthString(Trim(qtbCommentType7.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType8.Text) = "" Then
            d(7) = ""
        Else
            d(7) = GetFixedLengthString(Trim(qtbCommentType8.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType9.Text) = "" Then
            d(8) = ""
        Else
            d(8) = GetFixedLengthString(Trim(qtbCommentType9.Text), 2, " "c, True)
        End If
        If Trim(qtbCommentType10.Text) = "" Then
            d(9) = ""
        Else
            d(9) = GetFixedLengthString(Trim(qtbCommentType10.Text), 2, " "c, True)
        End If

        qtbCommentType1.Text = d(0)
        qtbCommentType2.Text = d(1)
        qtbCommentType3.Text = d(2)
        qtbCommentType4.Text = d(3)
        qtbCommentType5.Text = d(4)
        qtbCommentType6.Text = d(5)
        qtbCommentType7.Text = d(6)
        qtbCommentType8.Text = d(7)
        qtbCommentType9.Text = d(8)
        qtbCommentType10.Text = d(9)

        ' The form is created and stored before ShowDialog, so SetupData and ReturnData are
        ' already wired when the dialog starts raising them. ShowDialog blocks until the dialog
        ' closes, and the form is disposed straight afterwards.
        _SelectorForm = New frmMasterFileSelectOrig("useevents", "comment type", False)

        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()
    End Sub

    ''' <summary>
    ''' Writes only the boxes whose index exists in s, and nothing is cleared first. A two-item
    ''' result changes boxes 1 and 2 and leaves boxes 3 to 10 holding their previous text.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData

        If s.Length > 0 Then
            qtbCommentType1.Text = s(0)
        End If
        If s.Length > 1 Then
            qtbCommentType2.Text = s(1)
        End If
        If s.Length > 2 Then
            qtbCommentType3.Text = s(2)
        End If
        If s.Length > 3 Then
            qtbCommentType4.Text = s(3)
        End If
        If s.Length > 4 Then
            qtbCommentType5.Text = s(4)
        End If
        If s.Length > 5 Then
            qtbCommentType6.Text = s(5)
        End If
        If s.Length > 6 Then
            qtbCommentType7.Text = s(6)
        End If
        If s.Length > 7 Then
            qtbCommentType8.Text = s(7)
        End If
        If s.Length > 8 Then
            qtbCommentType9.Text = s(8)
        End If
        If s.Length > 9 Then
            qtbCommentType10.Text = s(9)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the caller's array by reference with a new ten-element array and reports itemCount
    ''' as 10. Unlike the click handler, this passes blank boxes through GetFixedLengthString as
    ''' well, so every slot is formatted the same way.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        ReDim s(9)
        itemCount = s.Length
        s(0) = GetFixedLengthString(Trim(qtbCommentType1.Text), 2, " "c, True)

        s(1) = GetFixedLengthString(Trim(qtbCommentType2.Text), 2, " "c, True)

        s(2) = GetFixedLengthString(Trim(qtbCommentType3.Text), 2, " "c, True)

        s(3) = GetFixedLengthString(Trim(qtbCommentType4.Text), 2, " "c, True)

        s(4) = GetFixedLengthString(Trim(qtbCommentType5.Text), 2, " "c, True)

        s(5) = GetFixedLengthString(Trim(qtbCommentType6.Text), 2, " "c, True)

        s(6) = GetFixedLengthString(Trim(qtbCommentType7.Text), 2, " "c, True)

        s(7) = GetFixedLengthString(Trim(qtbCommentType8.Text), 2, " "c, True)

        s(8) = GetFixedLengthString(Trim(qtbCommentType9.Text), 2, " "c, True)

        s(9) = GetFixedLengthString(Trim(qtbCommentType10.Text), 2, " "c, True)

    End Sub

    Private Sub ucCommentType_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The boxes are left as they are, so values passed to SetValues before the control is
        ' first shown stay.
        btnCommentTypeSelections.Image = GetTELTANORIcon("icoPROPS16").ToBitmap()
        ' The caption is removed so the button shows only the icon loaded above.
        btnCommentTypeSelections.Text = ""
    End Sub
End Class
