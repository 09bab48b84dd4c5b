' Edits one employee comment in a dialog owned by the comments list form. On load it reads the
' line quota, the selected text and the selected date from that owner, then re-wraps the text into
' lines of at most 50 characters after every change. The wrapped lines in _strHoldArray drive both
' the lines-remaining count and the save, and an edit that needs more lines than the quota rolls
' back to the last accepted text. Saving or deleting rebuilds the employee's whole comment set
' from the owner's current entries: it keeps or drops lines by date, adds the edited lines, sorts
' and renumbers them, and sends them in one server call. Closing with unsaved changes offers to
' save, and the form stays open if that save does not go through.
Imports System.Text
Imports CoreRoutines = TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORGlobal = TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORFormPrinter = TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter

Public Class frmCommentsEdit
    Inherits System.Windows.Forms.Form

    Private _DEmpNameHist() As Employee.EMPLOYEE_NAME_HISTORY
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _Mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Set by user edits to the text or date after load, and cleared by LoadData and by a
    ''' successful save; FormClosing prompts only while it is true.
    ''' </summary>
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' Stored through HatchColor; it is SkyBlue unless the five-argument constructor passes another
    ''' color.
    ''' </summary>
    Private _HatchColor As Color
    Private _DontRevertDates As Boolean
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Private Shared _SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

    Private _tslEmployee As ToolStripStatusLabel
    ''' <summary>
    ''' Number of lines the comment being edited already occupies, read from the owner in change
    ''' mode and zero in add mode; LoadData adds it to _BlankLines so those lines count as free
    ''' again.
    ''' </summary>
    Private _SelectedCommentLines As Integer = 0
    ''' <summary>
    ''' Line quota for the edit. Example: the owner reports 5 blank lines and the selected comment
    ''' uses 3, so after LoadData this holds 8 and up to 8 wrapped lines are accepted.
    ''' </summary>
    Private _BlankLines As Integer = 0
    ''' <summary>
    ''' True after a save that was refused or failed; FormClosing reads it right after calling
    ''' SaveData to decide whether to cancel the close.
    ''' </summary>
    Dim _ErrorOnSave As Boolean = False
    ''' <summary>
    ''' Last text known to fit the quota, refreshed on each accepted change and on each keypress;
    ''' TextChanged restores it when a change goes over quota.
    ''' </summary>
    Dim _HoldtxtComments As String = Nothing
    ''' <summary>
    ''' True only while frmCommentsEdit_Load runs, so text and date changes made by LoadData neither
    ''' set _IsDirty nor trigger the over-quota rollback.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Wrapped lines rebuilt by LoadCommentsIntoArray; it always has at least one element, so an
    ''' empty box still counts as one line.
    ''' </summary>
    Private _strHoldArray As String() = Nothing
    Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Only the value "frmComments" makes the owner-dependent steps run (quota, selected comment,
    ''' update mode, title type, record-updated flag); any other value skips them.
    ''' </summary>
    Private _callingProgram As String
    Private _UpdateOkay As Boolean = True

    ''' <summary>
    ''' Mode is set before the employee because its setter also calls SetFormMode; the employee is
    ''' stored here and is not shown until LoadData runs on Load.
    ''' </summary>
    Public Sub New(ByVal emp As Employee.EMP_DATA, ByVal header As String, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' The current mode for form processing.
        Me.Mode = mode
        ' The current (selected) employee Data
        Me.CurrentEmployee = emp

        Me.HatchColor = Color.SkyBlue

    End Sub


    Public Sub New(ByVal emp As Employee.EMP_DATA, ByVal header As String, ByVal hatchcolor As Color, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE, ByVal callingProgram As String)
        ' Chains to the three-argument constructor, then replaces the default SkyBlue color and
        ' records the caller name that LoadData, GUI_EnableButtons and FRM_SetRecordUpdated switch
        ' on.
        Me.New(emp, header, mode)
        Me.HatchColor = hatchcolor
        _callingProgram = callingProgram

    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Nothing here becomes the default (zero) member of the enumeration.
        Me.Mode = Nothing
        Me.CurrentEmployee = Nothing

        Me.HatchColor = Color.SkyBlue

    End Sub


#Region " Properties "

    Public Property HatchColor() As Color
        Get
            Return Me._HatchColor
        End Get
        Set(ByVal Value As Color)
            Me._HatchColor = Value
        End Set
    End Property


    ' Property that will be set to a DATA_FORM_MODE enumeration value.
    Public Overloads Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return Me._Mode
        End Get
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            Me._Mode = Value
            Me.SetFormMode(Value)
        End Set
    End Property

    ' The SelectedEmployee Property
    Public Overloads Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return Me._CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            Me._CurrentEmployee = Value
        End Set
    End Property

#End Region


    Private Sub frmCommentsEdit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Resizing is the only event in this form that refreshes the title, and any exception
            ' while building it is swallowed.
            Me.GUI_SetTitle()
        Catch ex As Exception

        End Try

    End Sub

    'Save changes before executing the processing of the form Close event.
    Private Sub frmCommentsEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        Dim response As System.Windows.Forms.DialogResult

        ' Only a dirty form prompts. Cancel keeps it open; Yes saves and keeps it open if SaveData
        ' set _ErrorOnSave (empty text, no date or server failure); No closes without saving.
        If Me._IsDirty Then
            response = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Edit Comment", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True

            ElseIf response = Windows.Forms.DialogResult.Yes Then
                Me.SaveData(False)
                If _ErrorOnSave Then
                    e.Cancel = True
                End If
            End If
            'If no then just exit
        End If

    End Sub

    '
    '  frmCommentsEdit_Load
    ' ---------------------
    '  Load handler.  Call procedures to initialize the form state.
    '
#Region " Private Methods "
    ''' <summary>
    ''' Setup runs in a fixed order: the status strips must exist before LoadData, which looks up
    ''' the "EmployeePanel" item by name to show the employee.
    ''' </summary>
    Private Sub frmCommentsEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set before any control is filled, so the change handlers treat load-time changes as
        ' something other than user edits; it is cleared once the buttons are set.
        _InitialLoad = True
        ' Clears the owner's record-updated flag for this edit session; SaveData sets it to true
        ' only after a successful server update.
        FRM_SetRecordUpdated(False)

        '
        ' Setup form caption
        '
        CoreRoutines.SetupFormCaption(Me, "Comments", GetDistrictString(), "TELTANOR/OASIS")

        ' Load status strips 
        Call SetUpStatusStrips()

        ' Set up the required icons on the fly, since Form Designer is broke.
        Call SetupMenuIcons()

        ' Setup the toolbar icons
        Call SetupToolbar()

        ' Load the data onto the form.
        Call LoadData()

        ' Disable or enable buttons based on whether we have a selected employee or not.
        Call GUI_EnableButtons()
        _InitialLoad = False
        Me.Enabled = True

    End Sub

    Private Sub txtComments_TextChanged(sender As Object, e As EventArgs) Handles txtComments.TextChanged
        ' Re-wraps the whole text on every change. Remaining lines = _BlankLines minus the wrapped
        ' line count, e.g. 8 - 3 = 5 gives "5 lines remaining.", and exactly 1 uses the singular.
        LoadCommentsIntoArray()
        If _BlankLines - (1 + UBound(_strHoldArray)) = 1 Then
            lblLinesRemaining.Text = _BlankLines - (1 + UBound(_strHoldArray)) & " line remaining."
        Else
            lblLinesRemaining.Text = _BlankLines - (1 + UBound(_strHoldArray)) & " lines remaining."
        End If
        If Not _InitialLoad Then
            ' A negative remainder means the text needs more lines than the quota allows; this is
            ' enforced only after load, so a comment supplied by the owner that is longer than the
            ' quota is still shown.
            If _BlankLines - (1 + UBound(_strHoldArray)) < 0 Then
                ' Over quota, the text goes back to the last text accepted within quota. Setting Text
                ' raises TextChanged again, which recounts lines against the restored text.
                txtComments.Text = _HoldtxtComments
                MessageBox.Show("You have exceeded the maximum available comment lines.", "Edit Comment", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' Only in-quota user edits mark the form dirty.
            _IsDirty = True
        End If
        ' Also reached during load, so the loaded comment becomes the first rollback point.
        _HoldtxtComments = txtComments.Text

    End Sub
    '
    '  Preserve the comments as they were backspaces were done.
    '
    Private Sub txtComments_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComments.KeyPress
        ' KeyPress is raised before the typed character reaches the text box, so the snapshot is
        ' the text just before this keystroke.
        _HoldtxtComments = txtComments.Text
    End Sub

    Private Sub dtpCommentDate_TextChanged(sender As Object, e As EventArgs) Handles dtpCommentDate.TextChanged
        ' Date changes made by LoadData are ignored; any later change marks the form dirty.
        If Not _InitialLoad Then
            _IsDirty = True

        End If
    End Sub
    ''' <summary>
    ''' Both Save buttons pass False, which rewrites the edited lines.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        Call SaveData(False)
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click
        Call SaveData(False)
    End Sub


    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        Call PrintForm()

    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        Call PrintForm()

    End Sub



    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        Me.Close()
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Delete goes through the same rebuild as save with DeleteComments true, which skips the
    ''' empty-text check, asks for confirmation and adds no edited lines.
    ''' </summary>
    Private Sub tsmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDelete.Click
        SaveData(True)
    End Sub

    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click
        SaveData(True)
    End Sub

    Private Sub SetUpStatusStrips()
        ' The manager is created for this form as a dual strip in change mode; the two labels
        ' built below are added to its upper strip.
        Me._SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        Me._SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.DualStrip, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_FORM_MODE_CHANGE)

        Try
            Dim tslMessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim tslProgresspanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim tslDataAccessModePanel As ToolStripItem = _SSManager.DataAccessModePanel
            Dim tslEmployeePanel As ToolStripItem
            Dim myTSI As ToolStripItem


            'Column 1 display
            tslEmployeePanel = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(tslEmployeePanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(tslEmployeePanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            tslEmployeePanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            tslEmployeePanel.Name = "EmployeePanel"
            tslEmployeePanel.AutoSize = True
            tslEmployeePanel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            tslEmployeePanel.Text = "Employee Name"

            'Column 2 display
            myTSI = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(myTSI, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(myTSI, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            myTSI.DisplayStyle = ToolStripItemDisplayStyle.Text
            myTSI.Name = "DirtyPanel"
            myTSI.AutoSize = True
            myTSI.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            myTSI.Text = ""


            ' The upper strip is cleared and refilled so its items sit in a fixed order: employee
            ' name, message, progress, data-access mode, then "DirtyPanel". LoadData finds the
            ' first by the name "EmployeePanel", so that name must stay.
            _SSManager.UpperStatusStrip.Items.Clear()

            _SSManager.UpperStatusStrip.Items.Add(tslEmployeePanel)
            _SSManager.UpperStatusStrip.Items.Add(tslMessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(tslProgresspanel)
            _SSManager.UpperStatusStrip.Items.Add(tslDataAccessModePanel)
            _SSManager.UpperStatusStrip.Items.Add(myTSI)


        Catch ex As Exception
        End Try

        Try
            Me._SSManager.DataAccessModePanel.Text = "Change"
            Me._SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(181, 207, 248)
            Me._SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(181, 207, 248)

        Catch ex As Exception
        End Try


    End Sub

    Private Sub FRM_SetRecordUpdated(ByVal bRecordUpdated As Boolean)
        Try
            ' Only a frmComments owner has this flag; for any other caller, or if the cast throws,
            ' nothing happens.
            Select Case _callingProgram
                Case "frmComments"
                    CType(Owner, frmComments).RecordUpdated = bRecordUpdated
            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DisplayStatus(ByVal Message As String)
        Try
            ' Logging and the status-strip update are guarded separately, so a logging failure
            ' still lets the message reach the strip, and a call made before SetUpStatusStrips is
            ' skipped.
            If STATUSLogging = True Then
                AppendToSTATUSLog(Message, Me.Name)
            End If
        Catch
        End Try

        Try
            If Me._SSManager Is Nothing Then Exit Sub
            Me._SSManager.setStatusMessage(Message)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Word-wraps txtComments.Text into _strHoldArray with at most 50 characters per line. A CR LF
    ''' pair ends a line and LF characters are dropped. When a 51st character arrives, the line is
    ''' cut after its last space and the rest carries into the next line.
    ''' </summary>
    Private Sub LoadCommentsIntoArray()
        Dim intPos As Integer
        Const intMaxLen As Integer = 50
        Dim intLessThanMaxLen As Integer = 0
        Dim intWordPos As Integer
        Dim i As Integer
        Dim strLine As String = ""
        Dim strChar As String = ""
        Dim strRemainder As String = ""
        Dim blnhasCR As Boolean = False

        ' Reset to a single empty element, so the array is never Nothing and an empty box yields
        ' one element.
        ReDim Me._strHoldArray(0)
        Me._strHoldArray(0) = ""

        Dim strComment As String = txtComments.Text
        intPos = 0

        For i = 1 To Len(strComment)
            strChar = Mid(strComment, i, 1)
            If strChar = Chr(13) Then
                ' A CR ends the line only when more than one character follows it, so a trailing
                ' CR LF does not start an empty line. Lines ended by a CR are stored even when
                ' blank, so blank lines count toward the quota.
                If Len(strComment) - i > 1 Then
                    blnhasCR = True
                End If
            ElseIf strChar = Chr(10) Then
            Else
                strLine = strLine + strChar
                intLessThanMaxLen += 1
            End If
            strRemainder = ""
            If intLessThanMaxLen > intMaxLen Then
                ' Example: 45 letters, a space, then 10 letters. At the 51st character the last
                ' space is at 46, so the first 46 characters (space included) become a line, and
                ' the 5 letters after the space carry over with the count set to 5. The last 5
                ' letters join them, and that 10-letter line is stored after the loop.
                intWordPos = InStrRev(strLine, " ")
                If intWordPos = 0 Then
                    ' With no space, the first 50 characters become a line and the 51st character
                    ' starts the next one.
                    strRemainder = Mid(strLine, intMaxLen + 1, 1)
                    strLine = Mid(strLine, 1, intMaxLen)
                    blnhasCR = True
                Else
                    strRemainder = Mid(strLine, intWordPos + 1, intMaxLen + 1 - intWordPos)
                    strLine = Mid(strLine, 1, intWordPos)
                    blnhasCR = True
                End If
            End If
            If blnhasCR = True Then
                ReDim Preserve Me._strHoldArray(intPos)
                Me._strHoldArray(intPos) = strLine
                intPos = intPos + 1
                intLessThanMaxLen = 0
                blnhasCR = False
                strLine = ""
            End If
            ' Carried text restarts the length count at its own length, so the next break is
            ' measured from it.
            If Trim(strRemainder) <> "" Then
                strLine = strRemainder
                intLessThanMaxLen = Len(strRemainder)
            End If
        Next i
        '
        If Trim(strLine) <> "" Then
            ' The unfinished last line is stored only if it holds non-space text.
            ReDim Preserve Me._strHoldArray(intPos)
            Me._strHoldArray(intPos) = strLine
            intPos = intPos + 1
        End If


    End Sub

    ''' <summary>
    ''' Fills the employee status panel. For a frmComments owner it also loads the quota and either
    ''' a blank comment dated now (update mode "A") or the selected comment's text and date (any
    ''' other mode). Errors are swallowed, leaving whatever was filled so far.
    ''' </summary>
    Private Sub LoadData()

        Dim SSN_Extref() As String

        Try

            SSN_Extref = New String() {"", ""}
            Dim strDName As New StringBuilder
            Dim oSSN As New SSNClass()

            ' Panel text is the displayed name, five spaces, then the two trimmed parts filled by
            ' GetSSN_ExtRef, separated by one space.
            strDName.Append(Employee.getDisplayedName(Me._CurrentEmployee))
            strDName.Append(Space(5))
            oSSN.GetSSN_ExtRef(Me._CurrentEmployee, SSN_Extref)
            strDName.Append(Trim(SSN_Extref(0)))
            strDName.Append(Space(1))
            strDName.Append(Trim(SSN_Extref(1)))

            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = strDName.ToString

            If _callingProgram = "frmComments" Then
                _BlankLines = CType(Me.Owner, SolteZa.frmComments).BlankLines
                If CType(Me.Owner, SolteZa.frmComments).UpdateMode = "A" Then
                    _SelectedCommentLines = 0

                    ' Setting the text raises TextChanged while _InitialLoad is true, so lines are
                    ' counted but the form is not marked dirty.
                    Me.txtComments.Text = ""
                    dtpCommentDate.Value = Now()
                Else
                    _SelectedCommentLines = CType(Me.Owner, SolteZa.frmComments).SelectedCommentLines
                    Me.txtComments.Text = CType(Me.Owner, SolteZa.frmComments).SelectedComment
                    dtpCommentDate.Value = CType(Me.Owner, SolteZa.frmComments).SelectedCommentDate
                End If
            End If
            ' The label shows the owner's blank lines before the selected comment's lines are
            ' added back, overwriting the count TextChanged computed during the text assignment
            ' above; the next edit shows the full quota minus the wrapped lines.
            If _BlankLines = 1 Then
                lblLinesRemaining.Text = _BlankLines & " line remaining."
            Else
                lblLinesRemaining.Text = _BlankLines & " lines remaining."

            End If
            _BlankLines += _SelectedCommentLines
            ' Cleared so the loaded state counts as saved.
            _IsDirty = False
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Update mode "A" disables both Delete buttons; any other mode from a frmComments owner
    ''' enables them; other callers leave them as designed. The selection runs in Finally, so if
    ''' reading the owner's mode throws, wsUpdateMode stays "C" and Delete is enabled.
    ''' </summary>
    Private Sub GUI_EnableButtons()
        Dim wsUpdateMode As String = "C"

        Try
            Try
                Select Case _callingProgram
                    Case "frmComments"
                        wsUpdateMode = CType(Me.Owner, SolteZa.frmComments).UpdateMode
                    Case Else
                        wsUpdateMode = "Exit"
                End Select
            Catch ex As Exception

            End Try
        Finally
            Select Case wsUpdateMode
                Case "Exit"
                Case "A"
                    tsmDelete.Enabled = False
                    tsbDelete.Enabled = False
                Case Else
                    tsmDelete.Enabled = True
                    tsbDelete.Enabled = True
            End Select

        End Try

        Return

    End Sub

    ''' <summary>
    ''' Returns the owner's current comment type padded on the right to at least two characters, or
    ''' an empty string for other callers or on any error; GUI_SetTitle puts it at the front of the
    ''' title.
    ''' </summary>
    Private Function GetFormattedCurrentAbsenceType() As String
        Try
            Select Case _callingProgram
                Case "frmComments"
                    Return Format(CType(Me.Owner, SolteZa.frmComments).CurrentCommentType, "").PadRight(2)
            End Select

        Catch ex As Exception
        End Try
        Return ""

    End Function

    '
    '  GUI_SetTitle
    ' -------------
    '  Helper routine to set the title of the form.  This can be called
    '  at any time, since we don't store the title anywhere.
    '
    Private Sub GUI_SetTitle()

        Dim strTitle As String = ""

        ' Example: comment type "X" gives the title "X  comment for Last, First Middle".
        strTitle = GetFormattedCurrentAbsenceType()
        strTitle &= " comment for " & getDisplayedName(Me.CurrentEmployee)
        Text = strTitle
    End Sub
    '
    '  GetTerminationString
    ' ----------------------
    '  Return a standard termination string if this employee is terminated.
    '  Else, return a zero-length empty string.
    '
    Private Function GetTerminationString(ByVal theEmp As Employee) As String

        Dim sTerm As New System.Text.StringBuilder

        ' An unset Date holds 1/1/0001, which counts as not terminated and yields the empty
        ' result.
        If (theEmp.TerminationDate <> "1/1/0001") Then
            With sTerm
                .Append("Terminated: ")
                .Append(theEmp.TerminationDate.ToShortDateString)
            End With
        End If

        Return sTerm.ToString

    End Function

    Private Sub SetFormMode(ByVal formMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        'put any GUI irregularities in here based on mode settings

    End Sub
    '
    '  SetupMenuIcons
    ' ---------------
    '  This routine sets the form icon and adds the icons and display texts for the menu
    '  items.  This is a workaround to avoid fighting with the form designer.
    '
    Private Sub SetupMenuIcons()

        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        Me.tsmSave.ToolTipText = "Save"
        Me.tsmSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        '
        Me.tsmDelete.ToolTipText = "Save and Close"
        Me.tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        '
        Me.tsmPrint.ToolTipText = "Print this Form"
        Me.tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        '
        Me.tsmClose.ToolTipText = "Close this Form"
        Me.tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        '
        '   -------------------------------------------------------------
        '
    End Sub
    '
    '  SetupToolbar
    ' -------------
    '  This routine adds the toolbar icons and mouseover texts.  This is a workaround
    '  to avoid fighting with the VB Form Designer.
    '
    Private Sub SetupToolbar()

        Me.tsbSave.ToolTipText = "Save [F9]"
        Me.tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        '
        Me.tsbClose.ToolTipText = "Close [F12]"
        Me.tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        '
        Me.tsbDelete.ToolTipText = "Save and Close"
        Me.tsbDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        '
        Me.tsbPrintForm.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        '
        '   -------------------------------------------------------------
        '
    End Sub
    ''' <summary>
    ''' Builds "Last, First" from trimmed parts and appends a space and the middle name only when
    ''' the middle name is not blank.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee.EMP_DATA) As String
        Dim sDName As New System.Text.StringBuilder

        sDName.Append(Trim(emp.LName))
        sDName.Append(",")
        sDName.Append(Space(1))
        sDName.Append(Trim(emp.FName))
        If Trim(emp.MName) <> "" Then
            sDName.Append(Space(1))
            sDName.Append(Trim(emp.MName))
        End If

        Return sDName.ToString

    End Function


    '
    '  PrintForm
    ' ----------
    '  Print the contents of the form, using the utility common code.
    '
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#Region " Protected Methods "


    ''' <summary>
    ''' Rebuilds the employee's full comment set for the current type and sends it in one
    ''' UpdateRCAComments call, so every entry to keep must be copied in. Checks run first:
    ''' non-blank text (save only), delete confirmation, then a date. Every check that stops the
    ''' save, except a declined delete, sets _ErrorOnSave.
    ''' </summary>
    Protected Friend Sub SaveData(ByVal DeleteComments As Boolean)

        If DeleteComments = False Then
            If Trim(txtComments.Text) = "" Then
                MessageBox.Show("Comment can only be updated if they have an entry.", "Edit Comment", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                _ErrorOnSave = True
                Exit Sub
            End If
        End If

        ' Reset only after the blank-text check, which sets _ErrorOnSave itself for an empty
        ' comment.
        _ErrorOnSave = False

        If DeleteComments = True Then
            If MessageBox.Show("Are you sure you want to delete the comments?", "Edit Comment", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        ' A DateOnScreen of 12/31/1899 is taken to mean no date was entered.
        If dtpCommentDate.DateOnScreen = #12/31/1899# Then

            MessageBox.Show("A date must be entered.", "Edit Comment", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            _ErrorOnSave = True
            Exit Sub
        End If

        DisplayStatus("Saving data ...")


        ' The owner's current entries are the base of the new set; if there are none, only the
        ' edited lines are sent.
        Dim currentRCAComments As GlobalServerCalls.RCAComments = CType(Me.Owner, SolteZa.frmComments).RCAComments

        Dim oRCAComment As GlobalServerCalls.RCACommentEntry
        Dim comments As New GlobalServerCalls.RCAComments

        comments.Dino = _CurrentEmployee.District
        comments.Ssn = _CurrentEmployee.SSN
        comments.CommentType = CType(Me.Owner, SolteZa.frmComments).CurrentCommentType
        comments.CommentFlags = ""

        Dim strCommentLine As String
        ' Holds the index of the last filled slot, starting at -1 so the first entry lands in slot
        ' 0.
        Dim commentCount As Integer = -1
        If Not IsNothing(currentRCAComments) Then

            Try
                ' CommentCount is stored as text and converted for the loop. An error anywhere in
                ' the copy stops the copying, but the save continues with the entries already
                ' copied.
                For intRowCount As Integer = 0 To CInt(currentRCAComments.CommentCount) - 1
                    ' Add mode keeps every non-blank existing line, and the new lines are appended
                    ' after this loop.
                    If CType(Me.Owner, SolteZa.frmComments).UpdateMode = "A" Then
                        If currentRCAComments.Item(intRowCount).Comment.Trim <> "" Then
                            commentCount += 1
                            oRCAComment = New GlobalServerCalls.RCACommentEntry
                            oRCAComment.CommentDate = currentRCAComments.Item(intRowCount).CommentDate
                            oRCAComment.CommentType = currentRCAComments.Item(intRowCount).CommentType
                            oRCAComment.Comment = currentRCAComments.Item(intRowCount).Comment
                            comments.Item(commentCount) = oRCAComment
                        End If
                    Else
                        ' Change or delete: every existing line dated the same as the selected
                        ' comment's original date is dropped. In a change, the edited text is added
                        ' back under the date on screen below; in a delete, nothing replaces it.
                        If currentRCAComments.Item(intRowCount).CommentDate <> getCCYYMMDDStringFromDate(CType(Me.Owner, SolteZa.frmComments).SelectedCommentDate) Then
                            If currentRCAComments.Item(intRowCount).Comment.Trim <> "" Then
                                '
                                commentCount += 1
                                oRCAComment = New GlobalServerCalls.RCACommentEntry
                                oRCAComment.CommentDate = currentRCAComments.Item(intRowCount).CommentDate
                                oRCAComment.CommentType = currentRCAComments.Item(intRowCount).CommentType
                                oRCAComment.Comment = currentRCAComments.Item(intRowCount).Comment
                                comments.Item(commentCount) = oRCAComment
                            End If
                        End If

                    End If
                Next
            Catch ex As Exception

            End Try
        End If

        If Not DeleteComments Then
            ' Each non-blank wrapped line becomes its own entry, dated from the picker through
            ' getCCYYMMDDStringFromDate and given the owner's current type; blank wrapped lines
            ' are skipped and never reach the server.
            For Each strCommentLine In _strHoldArray
                If strCommentLine.Trim <> "" Then
                    commentCount += 1
                    oRCAComment = New GlobalServerCalls.RCACommentEntry
                    oRCAComment.CommentDate = getCCYYMMDDStringFromDate(Me.dtpCommentDate.DateOnScreen)
                    oRCAComment.CommentType = CType(Me.Owner, SolteZa.frmComments).CurrentCommentType
                    oRCAComment.Comment = strCommentLine
                    comments.Item(commentCount) = oRCAComment
                End If
            Next
        End If
        ' The count is sent as two-digit text: seven entries give "07".
        comments.CommentCount = (commentCount + 1).ToString.PadLeft(2, "0"c)

        'Need to make sure that the records are sorted in correct order
        'Get an instance of the comparer object.
        Try
            ' The whole CommentArray is sorted with CommentComparer; if sorting fails, the order
            ' stays as built.
            Dim myComparer As New CommentComparer()

            'Sort the comments with the CommentComparer Object

            Array.Sort(comments.CommentArray, myComparer)

        Catch ex As Exception

        End Try

        ' After sorting, slots 0 to 64 get 1-based two-digit sequence numbers, e.g. slot 0 becomes
        ' "01" and slot 9 becomes "10". Blank slots get none, and an error on one slot does not
        ' stop the rest.
        For ixSeq As Integer = 0 To 64
            Try
                If comments.Item(ixSeq).Comment.Trim <> "" Then
                    comments.Item(ixSeq).SeqNo = (ixSeq + 1).ToString.PadLeft(2, "0"c)
                End If
            Catch ex As Exception

            End Try
        Next ixSeq

        ' Fire off the server call.

        If GlobalServerCalls.UpdateRCAComments(EntryPoint._MySocketProxy, comments) Then
            ' On success the owner is told the record changed, the dirty flag is cleared so
            ' closing will not prompt, the main form refreshes its comment marker for this
            ' employee, and the dialog closes.
            FRM_SetRecordUpdated(True)
            _IsDirty = False
            _ErrorOnSave = False
            EntryPoint._mainForm.DisplayCommentAsterisk(_CurrentEmployee)
            Me.Close()
        Else
            ' On failure the form stays open with _ErrorOnSave set and shows the text held in
            ' _UpdateErrorMsg.
            _ErrorOnSave = True
            MsgBox("Save failed.  " + _UpdateErrorMsg.Trim)
            DisplayStatus("Save failed.")
        End If

    End Sub
#End Region
End Class
