' Edits a set of ten pay type codes, one per text box, and passes them in and out as string arrays
' or as one fixed-width string. SetValues loads the boxes, and GetValues and GetValuesAsString
' read them back trimmed, padding each code to FLEN characters by default. The button opens a
' selector dialog held in _SelectorForm. While the dialog is open, its SetupData event pulls the
' current codes from the boxes, and its ReturnData event writes the chosen codes back.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

Public Class ucPayType
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
    ''' <summary>
    ''' Width that each code is right-padded to. Longer codes are not cut, because PadRight never
    ''' shortens a string.
    ''' </summary>
    Private Const FLEN As Integer = 4
    ''' <summary>
    ''' Upper array bound, not a count: arrays declared with it hold ten elements, indexes 0 to 9.
    ''' </summary>
    Private Const FBOUND As Integer = 9

#Region "Public Methods"
    Public Sub ClearField()

        qtbPayType1.Clear()
        qtbPayType2.Clear()
        qtbPayType3.Clear()
        qtbPayType4.Clear()
        qtbPayType5.Clear()
        qtbPayType6.Clear()
        qtbPayType7.Clear()
        qtbPayType8.Clear()
        qtbPayType9.Clear()
        qtbPayType10.Clear()

    End Sub
    ''' <summary>
    ''' Clears all boxes first, so a short or Nothing array leaves the unfilled boxes empty. Entries
    ''' past the tenth are ignored.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)

        ClearField()

        If values IsNot Nothing Then
            If values.Length > 0 Then qtbPayType1.Text = Trim(values(0))
            If values.Length > 1 Then qtbPayType2.Text = Trim(values(1))
            If values.Length > 2 Then qtbPayType3.Text = Trim(values(2))
            If values.Length > 3 Then qtbPayType4.Text = Trim(values(3))
            If values.Length > 4 Then qtbPayType5.Text = Trim(values(4))
            If values.Length > 5 Then qtbPayType6.Text = Trim(values(5))
            If values.Length > 6 Then qtbPayType7.Text = Trim(values(6))
            If values.Length > 7 Then qtbPayType8.Text = Trim(values(7))
            If values.Length > 8 Then qtbPayType9.Text = Trim(values(8))
            If values.Length > 9 Then qtbPayType10.Text = Trim(values(9))
        End If

    End Sub
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()

        Dim values(FBOUND) As String
        Dim count As Integer

        values(0) = Trim(qtbPayType1.Text)
        values(1) = Trim(qtbPayType2.Text)
        values(2) = Trim(qtbPayType3.Text)
        values(3) = Trim(qtbPayType4.Text)
        values(4) = Trim(qtbPayType5.Text)
        values(5) = Trim(qtbPayType6.Text)
        values(6) = Trim(qtbPayType7.Text)
        values(7) = Trim(qtbPayType8.Text)
        values(8) = Trim(qtbPayType9.Text)
        values(9) = Trim(qtbPayType10.Text)

        ' With padding, a code "A1" comes back as "A1" plus two spaces. Without it, codes come
        ' back trimmed and may be empty strings.
        If padvalues Then
            For count = 0 To values.Length - 1
                values(count) = values(count).PadRight(FLEN)
            Next
        End If

        Return values

    End Function
    ''' <summary>
    ''' Each padded code is at least FLEN characters, so ten codes join into a string of at least 40
    ''' characters, with each code at a 4-character offset when no code is longer than FLEN.
    ''' </summary>
    Public Function GetValuesAsString() As String

        Dim values() As String = GetValues()

        Return Join(values, "").PadRight(values.Length * FLEN)

    End Function
#End Region

#Region "Private Methods"
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' Rejects every key outside '0' to '9', which also rejects backspace. The later check must
        ' run after this one to let backspace through again.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub
#End Region

#Region "Form Controls"
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles qtbPayType1.Enter, qtbPayType2.Enter, qtbPayType3.Enter, _
                                                                                    qtbPayType4.Enter, qtbPayType5.Enter, qtbPayType6.Enter, _
                                                                                    qtbPayType7.Enter, qtbPayType8.Enter, qtbPayType9.Enter, qtbPayType10.Enter
        Dim textBox As GUI.Controls.TELTANORTextBox = TryCast(sender, GUI.Controls.TELTANORTextBox)
        If textBox IsNot Nothing Then
            textBox.SelectAll()
        End If
    End Sub
    Private Sub btnPayTypeSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayTypeSelections.Click

        ' Reading the codes unpadded and writing them back strips stray spaces from the boxes
        ' before the dialog sees them.
        Dim values() As String = GetValues(False)

        qtbPayType1.Text = values(0)
        qtbPayType2.Text = values(1)
        qtbPayType3.Text = values(2)
        qtbPayType4.Text = values(3)
        qtbPayType5.Text = values(4)
        qtbPayType6.Text = values(5)
        qtbPayType7.Text = values(6)
        qtbPayType8.Text = values(7)
        qtbPayType9.Text = values(8)
        qtbPayType10.Text = values(9)

        _SelectorForm = New frmMasterFileSelectOrig("useevents", "pay type", True)
        ' ShowDialog blocks until the dialog closes. SetupData and ReturnData fire during this
        ' call through the WithEvents field, so the dialog must exist before they can be handled.
        _SelectorForm.ShowDialog()
        _SelectorForm.Dispose()

    End Sub
#End Region

#Region "GEC Events"
    ''' <summary>
    ''' A shorter array leaves the remaining boxes holding their earlier text rather than clearing
    ''' them.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then qtbPayType1.Text = Trim(s(0))
        If s.Length > 1 Then qtbPayType2.Text = Trim(s(1))
        If s.Length > 2 Then qtbPayType3.Text = Trim(s(2))
        If s.Length > 3 Then qtbPayType4.Text = Trim(s(3))
        If s.Length > 4 Then qtbPayType5.Text = Trim(s(4))
        If s.Length > 5 Then qtbPayType6.Text = Trim(s(5))
        If s.Length > 6 Then qtbPayType7.Text = Trim(s(6))
        If s.Length > 7 Then qtbPayType8.Text = Trim(s(7))
        If s.Length > 8 Then qtbPayType9.Text = Trim(s(8))
        If s.Length > 9 Then qtbPayType10.Text = Trim(s(9))
    End Sub
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData

        ' The array passed in is replaced by a new ten-element array, so itemCount is always 10.
        ReDim s(FBOUND)
        itemCount = s.Length

        s(0) = Trim(qtbPayType1.Text)
        s(1) = Trim(qtbPayType2.Text)
        s(2) = Trim(qtbPayType3.Text)
        s(3) = Trim(qtbPayType4.Text)
        s(4) = Trim(qtbPayType5.Text)
        s(5) = Trim(qtbPayType6.Text)
        s(6) = Trim(qtbPayType7.Text)
        s(7) = Trim(qtbPayType8.Text)
        s(8) = Trim(qtbPayType9.Text)
        s(9) = Trim(qtbPayType10.Text)

        ' The trimmed codes are written back, so the boxes match exactly what was sent to the
        ' dialog.
        qtbPayType1.Text = s(0)
        qtbPayType2.Text = s(1)
        qtbPayType3.Text = s(2)
        qtbPayType4.Text = s(3)
        qtbPayType5.Text = s(4)
        qtbPayType6.Text = s(5)
        qtbPayType7.Text = s(6)
        qtbPayType8.Text = s(7)
        qtbPayType9.Text = s(8)
        qtbPayType10.Text = s(9)

    End Sub
#End Region

    Private Sub ucPayType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        btnPayTypeSelections.Image = GetTELTANORIcon("icoPROPS16").ToBitmap
        ' The button shows only the icon. The fields are cleared so the control starts empty.
        btnPayTypeSelections.Text = ""
        ClearField()

    End Sub
End Class
