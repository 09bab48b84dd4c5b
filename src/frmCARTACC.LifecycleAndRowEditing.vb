#Region "Imports"

Option Explicit On
Option Strict On

#End Region

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases
Imports SolteZa.TELTANORSharedObjects.VEN_CURRENT_POSITION
Imports TELTANORSystem.TELTANORNetBase.CoreFormRoutines
Imports System.Drawing
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls.TELTANORGridNET

Partial Friend Class frmCARTACC
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Declarations"

    Private _UnitsCol As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxColumn2 = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxColumn2()
    Private _DateCol As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column()
    Private _SSNClass As SSNClass = New SSNClass()

    Private _DEFAULTDESC As String = "Retirement Comments"

    Private _IsDirty As Boolean = False

    Private m_Middle As Single = 0.0F
    Private m_Delta As Single = 0.1F
    Private _booDBCallSucessful As Boolean = True
    Private _NumOfRecsReturned As Integer = -1
    Private _Accumulator_DataSet As DataSet = New DataSet()
    Private WithEvents _RetMaster As RetMaster = New RetMaster()

    Shared Sub New()
        ' A Shared constructor runs once per type, so this handler is attached only once no matter
        ' how many forms are opened.
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The designer text is cleared so nothing is shown until employee data is loaded.
        Me.lblHeader.Text = ""
        Me.lblOtherDist.Text = ""
    End Sub

#End Region

#Region "Properties"

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Private Sub frmCARTACC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Reset the Status Info
        Me.DisplayStatus("")

    End Sub

    Private Sub frmCARTACC_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' Reset the Status Info
        Me.DisplayStatus("")

    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' Ctrl+H switches the required-field highlighting on and off.
        If (e.Control = True) AndAlso (e.KeyCode = Keys.H) Then

            ' Toggle ON/OFF
            _PinkON = Not _PinkON

            ' Turn ON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If

    End Sub

    Private Sub DataForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The flag is cleared so the form is no longer treated as loaded once it closes.
        _IsLoaded = False

    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim DialogAnswer As DialogResult

        Try

            ' Is the data dirty
            If IsDirty Then

                ' Ask user if they want to save current data
                DialogAnswer = MessageBox.Show("You have not saved your current changes. Do you want to save them?",
                                               "Save Dialog",
                                               MessageBoxButtons.YesNoCancel,
                                               MessageBoxIcon.Question,
                                               MessageBoxDefaultButton.Button1,
                                               "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                               0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                ' Saving is the default action
                If (DialogAnswer = Windows.Forms.DialogResult.Cancel) Then

                    ' Stay on the form
                    e.Cancel = True
                    Exit Sub

                ElseIf (DialogAnswer = Windows.Forms.DialogResult.Yes) Then

                    ' Save their data but if it fails to save
                    If Not SaveData() Then

                        ' Then stay on the form
                        e.Cancel = True
                        Exit Sub

                    End If

                End If

            End If

        Catch ex As Exception

        End Try

        ' Guess we just end up leaving the form
        SaveCustomSettings.SaveFormSettings(Me, "")
        ' The grid layout is stored under this key, so renaming the key loses saved layouts.
        SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmCARTACCGrid")

    End Sub

    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Default this form to RECALL mode
        Mode = TELTANOREnumerations.DATA_FORM_MODE.RecallMode

        FormatMainGrid()
        LoadDropDowns()
        SetupIcons()
        SetUpStatusStrips()
        SetupGender()

        ' Load our last settings
        SaveCustomSettings.LoadFormSettings(Me, 620, 601, "")

        ' LoadEmpFields reads CurrentEmployee, so the employee has to be set before it runs.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        GetRetMaster()

        LoadEmpFields()

        ' Clear all the data in this form
        ClearScreen()

        ' Enable/Disable all fields based on Selections
        EnableDisableFields()

        ' The form is marked loaded only after all setup has finished.
        _IsLoaded = True

    End Sub

    Private Sub frmCARTACC_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        Try

            ' set the form caption at the time of paint.
            CoreRoutines.SetupFormCaption(Me, Description, modGlobal.GetDistrictString, "TELTANOR/OASIS")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Make sure this form is on top
        Activate()

        ' Set the controls with required fields
        GetMyRequiredFields()

    End Sub

    Private Function GetLongestItem(ByVal dtValueDecription As DataTable) As Integer
        ' This Function will examine the strings in dtValueDescription's first column and
        ' determine the width of the longest string when displayed on this form in pixels.
        Dim gfx As Graphics = Me.CreateGraphics
        Dim textSize As System.Drawing.SizeF
        Dim nLongestItem As Single
        Dim strItem As String
        Dim nLoop As Integer

        Try

            For nLoop = 0 To dtValueDecription.Rows.Count - 1
                ' "W" is added to pad each measurement by one wide character. A table with no rows
                ' gives 0.
                strItem = dtValueDecription.Rows(nLoop)("Description").ToString & "W"

                ' Get Pixel size of string.
                textSize = gfx.MeasureString(strItem, Me.Font)

                'Use the Pixel size of the string, "W" has the widest pixel size of all characters.
                If textSize.Width > nLongestItem Then
                    nLongestItem = textSize.Width
                End If
            Next

        Catch ex As Exception

        End Try

        gfx.Dispose()

        ' CInt rounds to the nearest whole pixel instead of truncating.
        Return CInt(nLongestItem)

    End Function

    Private Sub LoadEmpFields()

        Dim EmpName As String
        ' Index 0 holds the external reference and index 1 the sub reference.
        Dim aSSN_ExtRef(0 To 1) As String
        Dim empNameBuilder As New System.Text.StringBuilder

        lblSSNCaption.Text = FormatSSN(CurrentEmployee.SSN)

        ' Add the employee name
        empNameBuilder.Append(Employee.getDisplayedName(CurrentEmployee))

        ' Add number of spaces
        empNameBuilder.Append(Space(5))

        ' init
        aSSN_ExtRef(0) = ""
        ' Both entries start empty so that Trim yields "" for anything GetSSN_ExtRef leaves unset.
        aSSN_ExtRef(1) = ""

        ' Get External Reference from Employee Record
        _SSNClass.GetSSN_ExtRef(CurrentEmployee, aSSN_ExtRef)

        ' Add External Reference
        empNameBuilder.Append(Trim(aSSN_ExtRef(0)))

        ' Add number of spaces
        empNameBuilder.Append(Space(1))

        ' Add External Sub Reference
        empNameBuilder.Append(Trim(aSSN_ExtRef(1)))

        ' Display
        DisplayEmployeeName(empNameBuilder.ToString)

        qtxtDistrict.Text = CurrentEmployee.District
        qtxtEmpType.Text = CurrentEmployee.EmpType

        ' Show Gender
        SelectByListItemTag(qcboGender, GenderInfoToString(CurrentEmployee.Gender))

        ' Find the active retiree name
        EmpName = ""
        ' The first record with status "A" wins. If there is none, the retiree name stays blank.
        For Each retm As TELTANORSystem.Databases.RETSYS.D_RET_MASTER In _RetMasters
            If retm.DrmStatus = "A" Then
                ' Parts are joined with single spaces, for example "ANN B SMITH". An empty middle
                ' initial leaves a double space.
                EmpName = retm.DrmFirstName + " " + retm.DrmMidInit + " " + retm.DrmLastName
                Exit For
            End If
        Next

        ' Put the text in the RETIREE NAME
        qtxtRetireName.Text = EmpName

    End Sub

    Private Sub SetupGender()

        qcboGender.Items.Clear()

        Array.ForEach(Of String)(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray(),
            Sub(s As String)

                ' The description is displayed and the code is kept as the tag, which
                ' SelectByListItemTag matches against.
                qcboGender.AddItem(GetGenderDescription(s), s)

            End Sub)

    End Sub
    Private Sub SetUpStatusStrips()

        ' Set the default Status Strips
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(AllowDeleteMode:=True,
                                     AllowDuplicateMode:=True,
                                     AllowSaveMode:=True,
                                     AllowSearchMode:=True,
                                     AllowViewMode:=True,
                                     AllowInsertMode:=True,
                                     AllowPrintMode:=True,
                                     AllowChangeMode:=True,
                                     AllowCopyMode:=True,
                                     StartingMode:=TELTANOREnumerations.TELTANORStatusStripMode.ChangeMode,
                                     DataFormMode:=TELTANOREnumerations.DATA_FORM_MODE.RecallMode)

        ' Add our Employee Panel
        Try

            ' Keep local name references
            Dim messagePanel As ToolStripItem = _SSManager.MessagePanel
            ' These panels are captured before the strip is cleared so they can be added back in
            ' the order below.
            Dim progressPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim modePanel As ToolStripItem = _SSManager.DataAccessModePanel

            Dim spc As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(spc, ToolStripStatusLabel).BorderSides =
                ToolStripStatusLabelBorderSides.All
            TryCast(spc, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            spc.DisplayStyle = ToolStripItemDisplayStyle.Text
            spc.Name = "EmployeePanel"
            spc.AutoSize = True
            spc.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            spc.Text = "Employee Name"

            ' Add a SPACER
            Dim sp As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(sp, ToolStripStatusLabel).BorderSides =
                ToolStripStatusLabelBorderSides.All
            TryCast(sp, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            sp.DisplayStyle = ToolStripItemDisplayStyle.Text
            sp.Name = "DirtyPanel"
            sp.AutoSize = True
            sp.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            sp.Text = ""

            ' The final order is employee, message, progress, mode, then dirty panel.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(spc)
            _SSManager.UpperStatusStrip.Items.Add(messagePanel)
            _SSManager.UpperStatusStrip.Items.Add(progressPanel)
            _SSManager.UpperStatusStrip.Items.Add(modePanel)
            _SSManager.UpperStatusStrip.Items.Add(sp)

        Catch ex As Exception

        End Try

        ' Set some defaults
        Try
            _SSManager.DataAccessModePanel.Text = "Change"


            ' Keep local name references
            tspProgress = _SSManager.ProgressbarPanel

            ' Set our defaults
            With tspProgress
                .Visible = False
                .ForeColor = Color.LightCoral
                .Minimum = 0
                .Maximum = 100
                .Step = 1
                .Value = 0
                .MarqueeAnimationSpeed = 250
                ' Marquee style animates continuously and does not show Value as progress.
                .Style = ProgressBarStyle.Marquee
            End With

            Me._SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
            Me._SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

            ' Add our handlers so the form works like normal
            AddMessagePanelHandlers()

        Catch ex As Exception

        End Try

    End Sub

    Public Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
        Set(ByVal value As Boolean)

            ' Every assignment refreshes the enabled fields and status strips, even when the value
            ' does not change.
            _IsDirty = value

            ' Change Status Strips to show dirty
            EnableDisableFields()

        End Set
    End Property

    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            ' The ID is built from the mode in effect at the time of assignment and is not rebuilt
            ' when Mode changes later.
            _MyID = value.SSN & Mode.ToString

            If CurrentEmployee.SSN Is Nothing Then

            ElseIf IsNumeric(CurrentEmployee.SSN) Then

                ' The lookup runs only for a numeric SSN. A failed lookup is swallowed, so
                ' _CurrentEmployeePERPAY keeps whatever value it had before.
                Try

                    ' The lookup key is district, then "0", then SSN. For example, district "12"
                    ' and SSN "123456789" give "120123456789".
                    Dim pid As String = CurrentEmployee.District & "0" & CurrentEmployee.SSN
                    _CurrentEmployeePERPAY = Employee.GetEmployee(EntryPoint._MySocketProxy, pid)
                Catch ex As Exception

                End Try

            End If
        End Set

    End Property

    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal newmode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

            ' Any mode other than View is downgraded to View unless the link node's security flag
            ' is "W", so a user without write access can never reach Change or Insert through this
            ' setter.
            If (newmode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ViewMode) AndAlso
                Not _MyLinkNode.SecurityFlag = "W" Then

                newmode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ViewMode
            End If

            _MyMode = newmode

            ' Display the Mode
            DisplayMode()

            ' Enable Disable all necessary fields
            EnableDisableFields()

        End Set
    End Property

    Public Property ID() As String
        Get
            ' Return our current ID
            Try

                ' This is recomputed from the current employee and mode on every read. Nothing is
                ' returned if that throws.
                Return CurrentEmployee.SSN & _MyMode.ToString

            Catch ex As Exception

                Return Nothing

            End Try

        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

#End Region

#Region "Control EventHandlers"

    Private Sub mnuAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddRow.Click, tsbAddRow.Click

        ' Prevent reentry
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try

            ' Set the MousePointer to hourglass, in case this gets real busy.
            Me.Cursor = Cursors.WaitCursor

            Try

                ' Add a new line to the table
                Dim newRow As DataRow = _Accumulator_DataSet.Tables("Table1").NewRow()
                Dim nLine As Integer = grdMain.RowCount() + 1
                newRow("Line") = nLine
                newRow("Date") = ""
                newRow("Units") = ""
                _Accumulator_DataSet.Tables("Table1").Rows.Add(newRow)
                ' Accepting changes leaves the row unchanged in the table, so unsaved work is
                ' tracked only through IsDirty.
                _Accumulator_DataSet.Tables("Table1").AcceptChanges()

            Catch ex As Exception

            End Try

            ' Go to the new line
            grdMain.GoToRow(grdMain.RowCount() - 1)

            IsDirty = True

        Catch ex As Exception

        Finally

            'Set the MousePointer back to normal.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub mnuDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteRow.Click, tsbDeleteRow.Click

        Dim nRow As Integer
        Dim nLine As Integer
        Dim nCurrentRow As Integer

        ' If no rows, do nothing
        If grdMain.RowCount() < 1 Then Exit Sub

        ' Prevent reentry
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try

            ' Set the MousePointer to hourglass, in case this gets real busy.
            Me.Cursor = Cursors.WaitCursor

            Try

                nRow = 0
                nLine = 0
                ' The grid's current row index is matched by position against the table's Rows, so
                ' grid order and table order must stay the same.
                nCurrentRow = grdMain.GetCurrentRow()

                ' Delete the current line and renumber the others
                For Each dr As DataRow In _Accumulator_DataSet.Tables("Table1").Rows
                    If nRow = nCurrentRow Then
                        dr.Delete()
                    Else
                        nLine += 1
                        dr("Line") = nLine
                    End If
                    nRow += 1
                Next

            Catch ex As Exception

            End Try

            ' This runs after the loop and commits the deletion and the new line numbers together.
            _Accumulator_DataSet.Tables("Table1").AcceptChanges()

            IsDirty = True

        Catch ex As Exception

        Finally

            'Set the MousePointer back to normal.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub tsmGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGridOutput.Click, tsbGridOutput.Click

        ' Prevent reentry
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try

            ' Set the MousePointer to hourglass, in case this gets real busy.
            Me.Cursor = Cursors.WaitCursor

            ' Output the grid to the print manager
            grdMain.OutputGrid()

        Catch ex As Exception

        Finally

            'Set the MousePointer back to normal.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Prevent reentry
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try

            ' Set the MousePointer to hourglass, in case this gets real busy.
            Me.Cursor = Cursors.WaitCursor

            ' Dialog answer
            Dim DialogAnswer As DialogResult

            ' Is the data dirty
            If IsDirty Then

                ' Ask user if they want to save current data
                DialogAnswer = MessageBox.Show("You have not saved your current changes. Do you want to save them?",
                                               "Save Dialog",
                                               MessageBoxButtons.YesNoCancel,
                                               MessageBoxIcon.Question,
                                               MessageBoxDefaultButton.Button1,
                                               "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                               0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                ' Saving is the default action
                If (DialogAnswer = Windows.Forms.DialogResult.Cancel) Then

                    ' Exit
                    Exit Sub

                ElseIf (DialogAnswer = Windows.Forms.DialogResult.Yes) Then

                    ' Save their data but if it fails to save
                    If Not SaveData() Then

                        ' Then exit
                        Exit Sub

                    End If

                End If
            End If

            ' Now that we have the old data saved we can fill the data
            GetData()

            EnableDisableFields()

        Catch ex As Exception

        Finally

            'Set the MousePointer back to normal.
            Me.Cursor = Cursors.Default

        End Try
    End Sub
#End Region

#Region "Grid Events"
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        IsDirty = True
    End Sub
    Private Sub grdMain_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Dim movtc As TELTANORMoneyTextBoxEditingControl

        Try

            Select Case grdMain.GetCurrentColumn()

                ' CUnits is the Units column. Only that column gets money-style editing.
                Case CUnits
                    movtc = TryCast(e.Control, TELTANORMoneyTextBoxEditingControl)

                    ' Set our numeric attributes
                    movtc.DisplayZeroWhenEmpty = False
                    movtc.DisplayDollarSign = False
                    movtc.DisplayCommas = False
                    movtc.MoneyPrecision = 2
                    ' "999999.99" is exactly 9 characters with no commas or dollar sign, so
                    ' MaxLength 9 fits the largest allowed amount.
                    movtc.MaxAmount = 999999.99
                    movtc.MaxLength = 9
                    movtc.AllowNegativeNumbers = False

            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdMain_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles grdMain.CellValidating

        Dim mtc As TELTANORMoneyTextBoxEditingControl

        Try

            ' End any edit action (which should push the value into the grid's cell from the editing
            ' control.
            grdMain.EndEdit()

            Select Case e.ColumnIndex

                Case CUnits
                    mtc = DirectCast(DirectCast(sender, TELTANORGridNET).EditingControl, TELTANORMoneyTextBoxEditingControl)
                    grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, mtc.FormattedValue)

            End Select

            EnableDisableFields()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Label Events"

    Private Sub Label12_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.SizeChanged

        Try

            With Label12
                ' This keeps the gender combo at the label's right edge as the label resizes. For
                ' example, Left 10 and Width 80 put it at 90.
                qcboGender.Left = .Left + .Width
            End With

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
