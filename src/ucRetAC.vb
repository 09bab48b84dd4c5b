' Provides a control with ten digit-only text boxes holding short codes, which callers load with
' SetValues and read back as an array or as one fixed-width string. Every read passes each box
' through FormatNumericTextBox, and the text that call returns is what callers receive. A button
' opens a modal selector form. That form's SetupDataEX event is answered with the current values
' plus codes the host supplies through GetRetSysCodes, and its ReturnData event writes the chosen
' values back into the boxes. The ten slots are tied to FBOUND, so the box count and that constant
' must change together.
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.GUI.Controls

Public Class ucRetAC

    ''' <summary>
    ''' The host fills the ByRef string when the selector asks for codes; if no handler is attached,
    ''' the value passed on stays as the caller initialised it.
    ''' </summary>
    Public Delegate Sub GetRetSysCodesEventHandler(ByRef RetSysCodes As String)
    Public Event GetRetSysCodes As GetRetSysCodesEventHandler

    'this is a pointer for the Selector object (master File)
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    'these constants refer to the size of the arrays

    'FBOUND = (nr of items in array -1) ; subtract one due to the array numbering

    Private Const FLEN As Integer = 2
    ''' <summary>
    ''' An upper bound of 9 gives ten array slots, one per text box qtbRetAC1 to qtbRetAC10; FLEN is
    ''' the width each value is padded to.
    ''' </summary>
    Private Const FBOUND As Integer = 9

    Public Sub ClearField()

        qtbRetAC1.Clear()
        qtbRetAC2.Clear()
        qtbRetAC3.Clear()
        qtbRetAC4.Clear()
        qtbRetAC5.Clear()
        qtbRetAC6.Clear()
        qtbRetAC7.Clear()
        qtbRetAC8.Clear()
        qtbRetAC9.Clear()
        qtbRetAC10.Clear()

    End Sub

    ''' <summary>
    ''' Clearing first means boxes beyond the array's length end up empty rather than keeping old
    ''' text; a Nothing array leaves all ten empty, and elements past index 9 are ignored.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        ClearField()
        If values IsNot Nothing Then
            If values.Length > 0 Then
                qtbRetAC1.Text = values(0)
                FormatNumericTextBox(qtbRetAC1)
            End If
            If values.Length > 1 Then
                qtbRetAC2.Text = values(1)
                FormatNumericTextBox(qtbRetAC2)
            End If
            If values.Length > 2 Then
                qtbRetAC3.Text = values(2)
                FormatNumericTextBox(qtbRetAC3)
            End If
            If values.Length > 3 Then
                qtbRetAC4.Text = values(3)
                FormatNumericTextBox(qtbRetAC4)
            End If
            If values.Length > 4 Then
                qtbRetAC5.Text = values(4)
                FormatNumericTextBox(qtbRetAC5)
            End If
            If values.Length > 5 Then
                qtbRetAC6.Text = values(5)
                FormatNumericTextBox(qtbRetAC6)
            End If
            If values.Length > 6 Then
                qtbRetAC7.Text = values(6)
                FormatNumericTextBox(qtbRetAC7)
            End If
            If values.Length > 7 Then
                qtbRetAC8.Text = values(7)
                FormatNumericTextBox(qtbRetAC8)
            End If
            If values.Length > 8 Then
                qtbRetAC9.Text = values(8)
                FormatNumericTextBox(qtbRetAC9)
            End If
            If values.Length > 9 Then
                qtbRetAC10.Text = values(9)
                FormatNumericTextBox(qtbRetAC10)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With padvalues True, each value shorter than FLEN is right-padded with spaces, so "5"
    ''' becomes "5 ", while a value already two or more characters long is left unchanged. With
    ''' False, values come back exactly as FormatNumericTextBox returned them.
    ''' </summary>
    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim y As Integer
        Dim retacs() As String
        ReDim retacs(FBOUND)
        retacs(0) = FormatNumericTextBox(qtbRetAC1)
        retacs(1) = FormatNumericTextBox(qtbRetAC2)
        retacs(2) = FormatNumericTextBox(qtbRetAC3)
        retacs(3) = FormatNumericTextBox(qtbRetAC4)
        retacs(4) = FormatNumericTextBox(qtbRetAC5)
        retacs(5) = FormatNumericTextBox(qtbRetAC6)
        retacs(6) = FormatNumericTextBox(qtbRetAC7)
        retacs(7) = FormatNumericTextBox(qtbRetAC8)
        retacs(8) = FormatNumericTextBox(qtbRetAC9)
        retacs(9) = FormatNumericTextBox(qtbRetAC10)
        If padvalues = True Then
            'handles the spacing
            For y = 0 To retacs.Length - 1
                retacs(y) = retacs(y).PadRight(FLEN)
            Next
        End If
        Return retacs
    End Function

    ''' <summary>
    ''' Always pads, then concatenates with no separator. For example, "5", "12" and eight empty
    ''' boxes give "5 " + "12" + eight "  " = 20 characters. Because each piece is already at least
    ''' FLEN long, the total is never under 20, and it is longer whenever a value exceeds two
    ''' characters.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim values(FBOUND) As String
        values(0) = FormatNumericTextBox(qtbRetAC1)
        values(1) = FormatNumericTextBox(qtbRetAC2)
        values(2) = FormatNumericTextBox(qtbRetAC3)
        values(3) = FormatNumericTextBox(qtbRetAC4)
        values(4) = FormatNumericTextBox(qtbRetAC5)
        values(5) = FormatNumericTextBox(qtbRetAC6)
        values(6) = FormatNumericTextBox(qtbRetAC7)
        values(7) = FormatNumericTextBox(qtbRetAC8)
        values(8) = FormatNumericTextBox(qtbRetAC9)
        values(9) = FormatNumericTextBox(qtbRetAC10)
        For y As Integer = 0 To values.Length - 1
            values(y) = values(y).PadRight(FLEN)
        Next y
        Return Join(values, "").PadRight(values.Length * FLEN)
    End Function

#Region "  Form Handlers "

    '------------------------------------------------------------
    ' FUNCTION - NumericKeyPressCheck
    '
    ' This procedure checks for numeric keys only.  If other
    ' keys are pressed, the event is handled.
    '------------------------------------------------------------
    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbRetAC1.KeyPress, qtbRetAC2.KeyPress, qtbRetAC3.KeyPress, qtbRetAC4.KeyPress, qtbRetAC5.KeyPress, qtbRetAC6.KeyPress, qtbRetAC7.KeyPress, qtbRetAC8.KeyPress, qtbRetAC9.KeyPress, qtbRetAC10.KeyPress

        ' Codes 48 to 57 are the ASCII digits 0 to 9; any other typed character is swallowed.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        ' Backspace (code 8) is re-allowed after the digit check so the user can still delete
        ' characters.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub

    '------------------------------------------------------------
    ' SUBROUTINE - TextBox_Enter
    '
    ' This procedure selects all the text when the user
    ' tabs to a textbox control
    '------------------------------------------------------------
    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtbRetAC1.Enter, qtbRetAC2.Enter, qtbRetAC3.Enter, qtbRetAC4.Enter, qtbRetAC5.Enter, qtbRetAC6.Enter, qtbRetAC7.Enter, qtbRetAC8.Enter, qtbRetAC9.Enter, qtbRetAC10.Enter

        Dim mytxt As TELTANORTextBox

        ' TryCast returns Nothing for any sender that is not a TELTANORTextBox, so only those
        ' boxes get their text selected.
        mytxt = TryCast(sender, TELTANORTextBox)

        If mytxt IsNot Nothing Then
            mytxt.SelectAll()
        End If

    End Sub

    Private Sub btnRetACSelections_Click(sender As System.Object, e As System.EventArgs) Handles btnRetACSelections.Click

        'check if all fields contain numbers and pad with zeros if they contain only numbers
        FormatNumericTextBox(qtbRetAC1)
        FormatNumericTextBox(qtbRetAC2)
        FormatNumericTextBox(qtbRetAC3)
        FormatNumericTextBox(qtbRetAC4)
        FormatNumericTextBox(qtbRetAC5)
        FormatNumericTextBox(qtbRetAC6)
        FormatNumericTextBox(qtbRetAC7)
        FormatNumericTextBox(qtbRetAC8)
        FormatNumericTextBox(qtbRetAC9)
        FormatNumericTextBox(qtbRetAC10)
        ' Assigning the WithEvents field hooks ReturnData and SetupDataEX to the handlers below
        ' before the dialog is shown. The field is reassigned with a new form on every click.
        Me._SelectorForm = New frmMasterFileSelectOrig("useevents", "ret account", True)
        Me._SelectorForm.ShowDialog()
        ' ShowDialog blocks until the selector closes, so any ReturnData it raises has already
        ' updated the boxes before Dispose runs.
        Me._SelectorForm.Dispose()

    End Sub

    ''' <summary>
    ''' Only as many boxes as the array has elements are overwritten, and boxes past the array's end
    ''' keep their previous text, unlike SetValues, which clears them first. All ten are then
    ''' formatted.
    ''' </summary>
    Private Sub _SelectorForm_ReturnData(s() As String) Handles _SelectorForm.ReturnData
        If s.Length > 0 Then qtbRetAC1.Text = s(0)
        If s.Length > 1 Then qtbRetAC2.Text = s(1)
        If s.Length > 2 Then qtbRetAC3.Text = s(2)
        If s.Length > 3 Then qtbRetAC4.Text = s(3)
        If s.Length > 4 Then qtbRetAC5.Text = s(4)
        If s.Length > 5 Then qtbRetAC6.Text = s(5)
        If s.Length > 6 Then qtbRetAC7.Text = s(6)
        If s.Length > 7 Then qtbRetAC8.Text = s(7)
        If s.Length > 8 Then qtbRetAC9.Text = s(8)
        If s.Length > 9 Then qtbRetAC10.Text = s(9)
        FormatNumericTextBox(qtbRetAC1)
        FormatNumericTextBox(qtbRetAC2)
        FormatNumericTextBox(qtbRetAC3)
        FormatNumericTextBox(qtbRetAC4)
        FormatNumericTextBox(qtbRetAC5)
        FormatNumericTextBox(qtbRetAC6)
        FormatNumericTextBox(qtbRetAC7)
        FormatNumericTextBox(qtbRetAC8)
        FormatNumericTextBox(qtbRetAC9)
        FormatNumericTextBox(qtbRetAC10)
    End Sub

    Private Sub _SelectorForm_SetupDataEX(ByRef s() As String, ByRef itemCount As Integer, ByRef RetSysCodes As String) Handles _SelectorForm.SetupDataEX

        ' ReDim replaces whatever array the selector passed with a fresh 10-slot one, and
        ' itemCount tells it that size.
        ReDim s(FBOUND)
        itemCount = s.Length
        Dim rsc As String = ""
        ' The host's handler supplies the codes through the ByRef argument; the result is copied
        ' into the selector's ByRef parameter.
        RaiseEvent GetRetSysCodes(rsc)
        RetSysCodes = rsc
        ' Values are trimmed here, so the selector receives them without the padding that
        ' GetValues adds.
        s(0) = Trim(FormatNumericTextBox(qtbRetAC1))
        s(1) = Trim(FormatNumericTextBox(qtbRetAC2))
        s(2) = Trim(FormatNumericTextBox(qtbRetAC3))
        s(3) = Trim(FormatNumericTextBox(qtbRetAC4))
        s(4) = Trim(FormatNumericTextBox(qtbRetAC5))
        s(5) = Trim(FormatNumericTextBox(qtbRetAC6))
        s(6) = Trim(FormatNumericTextBox(qtbRetAC7))
        s(7) = Trim(FormatNumericTextBox(qtbRetAC8))
        s(8) = Trim(FormatNumericTextBox(qtbRetAC9))
        s(9) = Trim(FormatNumericTextBox(qtbRetAC10))
    End Sub

    Private Sub ucRetAC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The button shows only the icon; its text is blanked and the fields are emptied when the
        ' control loads.
        Me.btnRetACSelections.Image = GetTELTANORIcon("icoPROPS16").ToBitmap()
        Me.btnRetACSelections.Text = ""
        ClearField()

    End Sub

#End Region


End Class
