' Windows form that shows one employee and, on save, calls GlobalServerCalls.DeleteRetireRecs for
' that employee's SSN. The call is limited to the district picked in the dropdown, or is given no
' district when ALL is picked. Load sets up the toolbar, status strips and saved layout, checks
' district access, takes the employee from the main form, fills the district list and then sets
' Mode, which MyLinkNode's security flag can force to view only. The first, previous, next and
' last buttons move through EmployeeLoader's shared employee pool and redraw the employee panel in
' the upper status strip. Toolbar and menu handlers share a wait-cursor guard, and closing goes
' through a save prompt unless save-and-close has already saved.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Public Class frmOP49

    Private WithEvents _RetMaster As New RetMaster
    Private _SSNClass As New SSNClass

    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As Drawing.Color

    ''' <summary>
    ''' Employee on display; the CurrentEmployee property replaces it on load and navigation, and
    ''' SaveData reads its SSN.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA

    ''' <summary>
    ''' Set only by CloseForm, just before the form closes.
    ''' </summary>
    Private _CloseCaller As Object
    Private _IsSaved As Boolean
    ''' <summary>
    ''' True while save-and-close is running, so FormClosing skips its unsaved-changes prompt for a
    ''' close that has just saved.
    ''' </summary>
    Private _SaveClose As Boolean

    Private _SSManager As TELTANORStatusStripManager             'Form's StatusStrip Manager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Raised while GetData refreshes fields and through most of Load, and cleared at the end of
    ''' each.
    ''' </summary>
    Private _InitialLoad As Boolean = True                  ' This form is loading for the first time
    Private _IsSearching As Boolean                ' this form is searching for data

    Private _IsProcessing As Boolean
    Private _RetMasters() As D_RET_MASTER
    Private _XferRecord As D_RET_MASTER
    Private _RetMasterRecs As Microsoft.VisualBasic.Collection
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared by every instance of this form, so a Ctrl+H toggle on one window carries into the
    ''' next window's toggle.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _OriginalRecords As OriginalRecs
    Private _Details() As GlobalServerCalls.DMasterPERS
    Private _RetMasterDataTable As DataTable = New DataTable
    Private _RetMasterBindingSource As BindingSource = New BindingSource
    Private _CurrentPXRF As New GlobalServerCalls.DPERSIDXREF
    Private _CurrentPAs() As GlobalServerCalls.DPERSAPPT

    Private _EFFMMCol As New TELTANORTextBoxColumn
    Private _EFFYYCol As New TELTANORTextBoxColumn
    Private _LastNameCol As New TELTANORTextBoxColumn
    Private _FirstNameCol As New TELTANORTextBoxColumn
    Private _MiddleNameCol As New TELTANORTextBoxColumn
    Private _DEFAULTDESC As String = "Retirement Master (CARTRM)"


    Private Enum Cols
        Inactive = 0
        EffPeriod = 1
        EffDate = 2
        LastDate = 3
        ApptID = 4
        CovCode = 5
        Rate = 6
        RateType = 7
    End Enum

    Private Structure OriginalRecs
        Dim LastName As String
        Dim FirstName As String
        Dim MiddleInit As String
    End Structure

    ''' <summary>
    ''' Holds a last, first and middle name trio for formatting into one labelled line.
    ''' </summary>
    Private Class Names
        Public lname As String = ""
        Public fname As String = ""
        Public mname As String = ""

        Public Sub New(ByVal lname As String,
                       ByVal fname As String,
                       ByVal mname As String)
            Me.lname = lname
            Me.fname = fname
            Me.mname = mname
        End Sub

        ''' <summary>
        ''' With lname "Doe ", fname "Jane", mname "Q" and suffix "OLD" this gives "Doe, Jane Q
        ''' (OLD)". A blank or all-space last name gives "" whatever the other parts hold.
        ''' </summary>
        Public Function FormattedNames(ByVal suffix As String) As String
            If Trim(lname) = "" Then
                Return ""
            Else
                Return lname.Trim & ", " & fname.Trim & " " & mname.Trim & " (" & suffix & ")"
            End If
        End Function
    End Class

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must be assigned before Mode is set to anything other than VIEW_MODE, because the Mode
    ''' setter reads its SecurityFlag.
    ''' </summary>
    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Private _RetMasterDirty As Boolean = False

    Private _InactiveCol As New DataGridViewCheckBoxColumn
    Private _EffPeriodCol As New TELTANORMaskedTextBoxColumn
    Private _EffDateCol As New TELTANORTextBoxColumn
    Private _LastDateCol As New TELTANORTextBoxColumn
    Private _ApptIDCol As New TELTANORTextBoxColumn
    Private _CovCodeCol As New TELTANORTextBoxColumn
    Private _RateCol As New TELTANORMoneyTextBoxColumn2
    Private _RateTypeCol As New DataGridViewComboBoxColumn

    ''' <summary>
    ''' Starts as the login district from TELTANORClass.UserDiNo when the form is constructed.
    ''' </summary>
    Private _CurrentAppIDDist As String = TELTANORClass.UserDiNo
    Private _AppIDDataTable As DataTable = New DataTable
    Private _AppIDBindingSource As BindingSource = New BindingSource
    Private _AppIDDirty As Boolean = False

    Private Const CEFFMM As Integer = 0
    Private Const CEFFYY As Integer = 1
    Private Const CLastName As Integer = 2
    Private Const CFirstName As Integer = 3
    Private Const CMiddleName As Integer = 4
    Private Const CAuditID As Integer = 5
    Private Const CAuditDate As Integer = 6
    Private Const CAuditTime As Integer = 7

    ''' <summary>
    ''' Cancel keeps the form open. Yes saves and keeps the form open if the save fails. No closes
    ''' without saving.
    ''' </summary>
    Private Sub DataForm_FormClosing(sender As Object,
                                     e As FormClosingEventArgs) _
                                     Handles MyBase.FormClosing

        Dim res As DialogResult

        ' Save-and-close has already saved, so the prompt is skipped.
        If Not _SaveClose Then
            If IsDirty() Then
                res = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?",
                                      "Save Dialog",
                                      MessageBoxButtons.YesNoCancel,
                                      MessageBoxIcon.Question,
                                      MessageBoxDefaultButton.Button1,
                                      "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                      0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                If res = DialogResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If

                If res = DialogResult.Yes Then
                    If Not SaveData(Nothing) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Reached only when the close goes ahead, because each cancel path exits first, so layout
        ' is not stored for a close that was stopped.
        SaveCustomSettings.SaveFormSettings(Me, "")
    End Sub

    ''' <summary>
    ''' Icons, toolbar and status strips are set up before the saved layout is applied. The status
    ''' strips must exist before Mode is set, since DisplayMode writes to them.
    ''' </summary>
    Private Sub DataForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetupMenuIcons()                                        'Set up menu and toolbar icons
        SetupToolbar()
        SetUpStatusStrips()
        SaveCustomSettings.LoadFormSettings(Me, 446, 296, "")

        ' A user with no district access sees the message and the form closes before any employee
        ' or district data is loaded.
        If UserSecurityManager.USERSEC_RCA2DE.DistrictAccess = UserSecurityManager.USERSEC_RCA2DE.DistAccess.None Then

            MsgBox("Your security does not allow you to delete data." _
            , MsgBoxStyle.Exclamation)

            Me.Close()
            Return

        End If

        ' Must come before DisplayData, which builds the status-strip name and SSN text from this
        ' employee.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

        ' The dropdown must be filled before any save, because SaveData reads the district from
        ' its text.
        BuildLoadDistrictDropdown(qcbRetMastDist)

        DisplayData()

        ' Users who can update the screen ask for add mode, but the Mode setter can still drop
        ' this to view mode through the link node's security flag.
        If UserSecurityManager.USERSEC_RCAPERS.ScreenUpdateable Then
            Mode = DATA_FORM_MODE.ADD_MODE
        Else
            Mode = DATA_FORM_MODE.VIEW_MODE
        End If

        _InitialLoad = False

    End Sub

    ''' <summary>
    ''' Resets the caption on every paint so it follows the current Description and district; any
    ''' failure is ignored so painting carries on.
    ''' </summary>
    Private Sub frmOP49_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Activate()
    End Sub

    ''' <summary>
    ''' Builds the status-strip manager, puts a named employee panel first on the upper strip, hides
    ''' the marquee progress bar and colours both strips.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        'Initialize the manager for this form
        _SSManager = New TELTANORStatusStripManager(Me)

        'Set up this form's components
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True,
                                     True, True, True, TELTANORStatusStripMode.VerticalWithLowerProgressBar, DATA_FORM_MODE.ADD_MODE)

        Try
            'Set up the form's employee and message panels
            Dim MessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataModePanel As ToolStripItem = _SSManager.DataAccessModePanel
            ' TryCast gives Nothing if the added item is not a status label; the resulting
            ' exception is swallowed and the upper strip keeps the manager's own layout.
            Dim EmpPanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")

            TryCast(EmpPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(EmpPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            EmpPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName finds the panel by this name, so the two must match.
            EmpPanel.Name = "EmployeePanel"
            EmpPanel.AutoSize = True
            EmpPanel.Font = New Drawing.Font("Tahoma", 8.25, Drawing.FontStyle.Bold)
            EmpPanel.Text = "Employee Name"

            ' Clearing and re-adding fixes the order as employee, message, progress, then data
            ' mode.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(EmpPanel)
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataModePanel)
        Catch ex As Exception

        End Try

        ' Placeholder until Load sets Mode, which replaces it through DisplayMode.
        _SSManager.DataAccessModePanel.Text = "Change"

        'Set up the form's progress bar
        tspProgress = _SSManager.ProgressbarPanel
        ' Hidden at start; as a marquee it animates without using Value, so Minimum, Maximum and
        ' Step have no visible effect while this style holds.
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        ' Both strips get the same RGB colour so they read as one band.
        _SSManager.LowerStatusStrip.BackColor = Drawing.Color.FromArgb(CType(181, Byte), CType(207, Byte), CType(248, Byte))
        _SSManager.UpperStatusStrip.BackColor = Drawing.Color.FromArgb(CType(181, Byte), CType(207, Byte), CType(248, Byte))

    End Sub

    ''' <summary>
    ''' The setter also rebuilds _MyID from the SSN and the Mode in force at that moment. In Load
    ''' the employee is set before Mode, so _MyID uses the mode value the form starts with.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            _MyID = value.SSN & Mode.ToString
        End Set
    End Property

    ''' <summary>
    ''' Any mode other than VIEW_MODE becomes VIEW_MODE unless the link node's SecurityFlag is
    ''' exactly "W". The status strip is then refreshed.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            If value <> DATA_FORM_MODE.VIEW_MODE Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    value = DATA_FORM_MODE.VIEW_MODE
                End If
            End If
            _MyMode = value
            DisplayMode()
        End Set
    End Property

    ''' <summary>
    ''' The getter builds the value from the current employee and mode each time, and returns
    ''' Nothing if that throws.
    ''' </summary>
    Public Property ID() As String
        Get
            Try
                Return CurrentEmployee.SSN & Mode.ToString

            Catch
                Return Nothing
            End Try
        End Get

        Set(ByVal value As String)
            _MyID = value

        End Set
    End Property

    ''' <summary>
    ''' The wait cursor doubles as a busy flag: a second click while one action runs is ignored.
    ''' Errors are swallowed, and Finally always restores the cursor.
    ''' </summary>
    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsbLast.Click, tsmLast.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ShowLastEmployee()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same guard; jumps to pool index 0 unless the employee is already there or is not found in
    ''' the pool.
    ''' </summary>
    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsmFirst.Click, tsbFirst.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ShowFirstEmployee()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same guard; moves one place forward in the pool and does nothing at the last entry.
    ''' </summary>
    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsmNext.Click, tsbNext.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ShowNextEmployee()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same guard; moves one place back in the pool and does nothing at index 0.
    ''' </summary>
    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            ShowPreviousEmployee()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the shared _PinkON flag and turns the required-field highlighting on or off to
    ''' match.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the clicked item on as the caller; the close then runs through the FormClosing
    ''' prompt.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            CloseForm(sender)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prints the form through TELTANORFormPrinter under the same busy guard.
    ''' </summary>
    Private Sub tsmPrint_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            PrintForm()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The result is not checked here; SaveData shows its own success or error message.
    ''' </summary>
    Private Sub tsmSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click, tsbSave.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            SaveData(Nothing)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsmSaveClose_Click(sender As Object, e As EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Set before saving so the Me.Close below does not prompt again.
            _SaveClose = True

            If SaveData(Nothing) = False Then
                ' Reset on failure, so a later ordinary close still warns about unsaved work.
                _SaveClose = False
                Exit Sub
            End If
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK,
                                      MessageBoxIcon.Information,
                                      MessageBoxDefaultButton.Button1,
                                      "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                      0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

            Me.Close()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs)

        EmployeeLoader.RearrangeDataForms()

    End Sub

    Public Function ValidateData(data As Object) As Boolean

        DisplayStatus("Validating ...")

        DisplayStatus("")
        Return True

    End Function

    ''' <summary>
    ''' Returns True when DeleteRetireRecs succeeds, and shows the record data it reports. Returns
    ''' False after showing either the reported database error or an exception message.
    ''' </summary>
    Public Function SaveData(data As Object) As Boolean

        DisplayStatus("")

        Try
            Dim del As New GlobalServerCalls.DelRecData
            Dim distno As String = ""

            ' A failure reading the dropdown is ignored and leaves distno empty.
            Try
                ' Picking ALL leaves distno empty, so no district is passed; any other entry is
                ' passed as shown, without trimming.
                If Me.qcbRetMastDist.Text.Trim <> "ALL" Then
                    distno = Me.qcbRetMastDist.Text
                End If
            Catch
            End Try


            ' del is filled in by the call and gives both the success text and the error text.
            If GlobalServerCalls.DeleteRetireRecs(del, distno, _CurrentEmployee.SSN) Then
                MsgBox(del.RecordData)

            Else
                MsgBox(del.DBError)
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Records who asked for the close, then starts the normal closing sequence and its save
    ''' prompt.
    ''' </summary>
    Public Sub CloseForm(caller As Object)

        _CloseCaller = caller
        Me.Close()

    End Sub

    ''' <summary>
    ''' Mode can be set before the status strips exist, so the panel update is skipped until
    ''' _SSManager has been created.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes fields, then puts "displayed name, five spaces, first ID part, one space, second
    ''' ID part" in the employee panel.
    ''' </summary>
    Public Sub DisplayData()

        GetData()

        Dim ssan(1) As String

        Dim fullName As New Text.StringBuilder

        fullName.Append(Employee.getDisplayedName(_CurrentEmployee))
        fullName.Append(Space(5))

        ' Both slots start empty so a part that GetSSN_ExtRef leaves unset adds nothing but
        ' spacing.
        ssan(0) = ""
        ssan(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, ssan)


        ' With parts "123-45-6789" and "" the panel text ends in the first part followed by one
        ' space.
        fullName.Append(Trim(ssan(0)))
        fullName.Append(Space(1))
        fullName.Append(Trim(ssan(1)))

        DisplayEmployeeName(fullName.ToString)

        EnableDisableFields()

    End Sub

    ''' <summary>
    ''' Logging and the status message each have their own Try, so a logging failure never stops the
    ''' message, and a missing manager just skips the display.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)

        '--TRY
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Name)
            End If
        Catch ex As Exception
        End Try
        '--END TRY

        '--TRY
        Try
            If _SSManager Is Nothing Then Exit Sub

            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
        '--END TRY


    End Sub

    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    ''' <summary>
    ''' Fills the dropdown with 3-digit district numbers the user may use, then selects the login
    ''' district. If the list is empty or the login district is absent, it shows a message and ends
    ''' the whole application.
    ''' </summary>
    Private Sub BuildLoadDistrictDropdown(ByRef cbo As TELTANORComboBox)

        Dim currentdist As String = Nothing
        Dim s As New Text.StringBuilder

        With cbo
            .Items.Clear()

            ' Only users with all-district access get ALL, and it always sits at index 0, so their
            ' list is never empty.
            If UserSecurityManager.USERSEC_RCA2DE.DistrictAccess = UserSecurityManager.USERSEC_RCA2DE.DistAccess.AllDistricts Then
                .Items.Add("ALL")
            End If

            For Each kvp As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _DistrictsDictionary
                If IsDistrictAllowed(kvp.Key) Then
                    ' Each value is cast to PERPAY.DISTRICT and left-padded to three digits, so
                    ' "7" becomes "007" to match the padded login district.
                    currentdist = CType(kvp.Value, TELTANORSystem.Databases.PERPAY.DISTRICT).No.PadLeft(3, "0"c)
                    If .Items.Contains(currentdist) = False _
                        AndAlso IsDistrictAllowed(currentdist) Then
                        ' With login-district access only the user's own district is added and the
                        ' loop stops there. Specified or all-district access adds every allowed
                        ' district once. Any other access level adds nothing from the loop.
                        If UserSecurityManager.USERSEC_RCA2DE.DistrictAccess = UserSecurityManager.USERSEC_RCA2DE.DistAccess.LoginDistrict AndAlso
                            currentdist = TELTANORClass.UserDiNo.PadLeft(3, "0"c) Then
                            .Items.Add(currentdist)
                            Exit For
                        ElseIf UserSecurityManager.USERSEC_RCA2DE.DistrictAccess = UserSecurityManager.USERSEC_RCA2DE.DistAccess.SpecifiedDistrict OrElse
                              UserSecurityManager.USERSEC_RCA2DE.DistrictAccess = UserSecurityManager.USERSEC_RCA2DE.DistAccess.AllDistricts Then
                            .Items.Add(currentdist)

                        End If
                    End If
                End If
            Next

            ' End stops the whole process, not just this form, so no later step runs.
            If .Items.Count = 0 Then
                With s
                    .AppendLine("Your system is not configured correctly to view employee data.")
                    .AppendLine()
                    .AppendLine("Specific cause: District masterfile couldn't be retrieved")
                End With

                MsgBox(s.ToString, MsgBoxStyle.Critical, TELTANORGlobal.ApplicationFriendlyName)
                End
            End If

            Dim selectedDist As Integer = -1

            ' Selects the first entry equal to the padded login district and leaves at once, so
            ' the failure block below runs only when no entry matched.
            For i As Integer = 0 To .Items.Count - 1
                If CType(.Items(i), String) = TELTANORClass.UserDiNo.PadLeft(3, "0"c) Then
                    .SelectedIndex = i
                    selectedDist = i
                    Exit Sub
                End If
            Next

            If selectedDist < 0 Then
                With s
                    .AppendLine("Your system is not configured correctly to view employee data.")
                    .AppendLine()
                    .AppendLine("Specific cause: Logon district not found in masterfile records")
                End With

                MsgBox(s.ToString, MsgBoxStyle.Critical, TELTANORGlobal.ApplicationFriendlyName)
                End
            End If

        End With
    End Sub

    ''' <summary>
    ''' Falls back to the built-in description when no link node has been assigned.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    ''' <summary>
    ''' IDX must be a valid pool index; the returned structure comes from converting that pool
    ''' entry.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim emp As Employee
        Dim EmpData As Employee.EMP_DATA

        emp = New Employee(EmployeeLoader.EmployeePoolArray(IDX).District,
                           EmployeeLoader.EmployeePoolArray(IDX).SSN
                           )
        EmpData = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))


        Return EmpData
    End Function

    ''' <summary>
    ''' Pool order sets what first, previous, next and last mean: with five entries and the current
    ''' one at index 2, first gives 0, previous 1, next 3 and last 4.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        Try
            ' The unsaved-changes prompt runs only outside view mode. Cancel, or a failed save
            ' after Yes, keeps the current employee.
            If Mode <> DATA_FORM_MODE.VIEW_MODE Then
                If IsDirty() Then
                    Dim res As DialogResult

                    res = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?",
                                          "Save Dialog",
                                          MessageBoxButtons.YesNoCancel,
                                          MessageBoxIcon.Question,
                                          MessageBoxDefaultButton.Button1,
                                          "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                          0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                    If res = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    If res = DialogResult.Yes Then
                        If Not SaveData(Nothing) Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            Dim CEIdx As Integer = -1
            Dim NEIDx As Integer = -1


            If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
                Try
                    ' The current employee is matched through Employee.FromStructure; if no pool
                    ' entry compares equal, CEIdx stays -1 and nothing moves.
                    CEIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch
                End Try

                If CEIdx < 0 Then Exit Sub

                ' Already first, so there is nothing to reload.
                If CEIdx = 0 Then Exit Sub

                NEIDx = 0
            Else
                Exit Sub
            End If

            If NEIDx >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(NEIDx)
                DisplayData()
            End If
        Catch
        End Try
    End Sub

    Private Sub ShowPreviousEmployee()
        Try
            If Mode <> DATA_FORM_MODE.VIEW_MODE Then
                If IsDirty() Then
                    Dim res As DialogResult

                    res = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?",
                                          "Save Dialog",
                                          MessageBoxButtons.YesNoCancel,
                                          MessageBoxIcon.Question,
                                          MessageBoxDefaultButton.Button1,
                                          "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                          0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                    If res = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    If res = DialogResult.Yes Then
                        If Not SaveData(Nothing) Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            Dim CEIdx As Integer = -1
            Dim NEIDx As Integer = -1

            If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

                Try
                    CEIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch

                End Try

                If CEIdx < 0 Then Exit Sub

                If CEIdx = 0 Then Exit Sub

                ' At index 0 the check above has already exited, so this index is never negative.
                NEIDx = CEIdx - 1
            Else
                Exit Sub
            End If

            If NEIDx >= 0 Then
                Me.CurrentEmployee = EDFromEmployeePoolArray(NEIDx)
                Me.DisplayData()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves straight to the last pool entry; the prompt and the lookup work as in
    ''' ShowFirstEmployee.
    ''' </summary>
    Private Sub ShowLastEmployee()
        Try
            If Mode <> DATA_FORM_MODE.VIEW_MODE Then
                If IsDirty() Then
                    Dim res As DialogResult

                    res = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?",
                                          "Save Dialog",
                                          MessageBoxButtons.YesNoCancel,
                                          MessageBoxIcon.Question,
                                          MessageBoxDefaultButton.Button1,
                                          "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                          0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                    If res = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    If res = DialogResult.Yes Then
                        If Not SaveData(Nothing) Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            Dim CEIdx As Integer = -1
            Dim NEIDx As Integer = -1

            If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

                Try
                    CEIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch

                End Try

                If CEIdx < 0 Then Exit Sub
                ' Already at or past the last index, so nothing changes.
                If CEIdx >= EmployeeLoader.EmployeePoolArray.Length - 1 Then Exit Sub

                NEIDx = EmployeeLoader.EmployeePoolArray.Length - 1
            Else
                Exit Sub
            End If

            If NEIDx >= 0 Then
                Me.CurrentEmployee = EDFromEmployeePoolArray(NEIDx)
                Me.DisplayData()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves one place forward; at the last index it exits instead of going past the array end.
    ''' </summary>
    Private Sub ShowNextEmployee()
        Try
            If Mode <> DATA_FORM_MODE.VIEW_MODE Then
                If IsDirty() Then
                    Dim res As DialogResult

                    res = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?",
                                          "Save Dialog",
                                          MessageBoxButtons.YesNoCancel,
                                          MessageBoxIcon.Question,
                                          MessageBoxDefaultButton.Button1,
                                          "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                          0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                    If res = DialogResult.Cancel Then
                        Exit Sub
                    End If

                    If res = DialogResult.Yes Then
                        If Not SaveData(Nothing) Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            Dim CEIdx As Integer = -1
            Dim NEIDx As Integer = -1

            If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

                Try
                    CEIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch

                End Try

                If CEIdx < 0 Then Exit Sub
                If CEIdx >= EmployeeLoader.EmployeePoolArray.Length - 1 Then Exit Sub

                NEIDx = CEIdx + 1
            Else
                Exit Sub
            End If

            If NEIDx >= 0 Then
                Me.CurrentEmployee = EDFromEmployeePoolArray(NEIDx)
                Me.DisplayData()
            End If
        Catch
        End Try
    End Sub

    Private Sub EnableDisableFields()
    End Sub
    ''' <summary>
    ''' Looks the panel up by the name given in SetUpStatusStrips; a missing panel or strip is
    ''' ignored.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' _InitialLoad is raised around the field refresh, so anything that checks it during
    ''' EnableDisableFields sees a load in progress.
    ''' </summary>
    Private Sub GetData()
        _InitialLoad = True

        EnableDisableFields()

        _InitialLoad = False
    End Sub

    Private Function IsDirty() As Boolean
        Dim r As Boolean
        If UserSecurityManager.USERSEC_RCAPERS.ScreenUpdateable Then
        End If

        r = False

        Return r
    End Function

    ''' <summary>
    ''' Returns two display strings for the employee's ID, chosen by the GUIEMPID security setting,
    ''' or by EMPMASK when GUIEMPID is blank. The second slot is filled only by modes "1" and "2".
    ''' Any exception gives Nothing instead of an array.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(e As Employee.EMP_DATA) As String()

        Dim a(1) As String

        Try

            Dim maskedData As String = EntryPoint._SecuritySettings("GUIEMPID")
            Dim currentChar As String

            If Not String.IsNullOrEmpty(Trim(maskedData)) Then
                ' A GUIEMPID value whose first ten characters are spaces shows the plain formatted
                ' SSN.
                If Mid(maskedData, 1, 10) = Space(10) Then
                    a(0) = FormatSSN(e.SSN)
                    Return a
                Else
                    ' The first character of GUIEMPID picks the display mode; characters 2 to 10
                    ' form a nine-character SSN template for modes S, E, 1 and 2.
                    currentChar = maskedData(0)
                    Select Case currentChar
                        ' The ExtRef is shown when it converts to a nonzero integer, otherwise
                        ' nine asterisks; a non-numeric ExtRef makes CInt throw, and the whole
                        ' result becomes Nothing.
                        Case "#"
                            If CInt(e.ExtRef) <> 0 Then
                                a(0) = e.ExtRef
                            Else
                                a(0) = FormatSSN(New String("*"c, 9))
                            End If

                        Case "*"
                            a(0) = FormatSSN(New String("*"c, 9))
                        ' Mid(SSN, 6, 4) takes characters 6 to 9, the last four digits of a
                        ' nine-digit SSN.
                        Case "%"
                            a(0) = "***-**-" & Mid(e.SSN, 6, 4)
                        ' Each "@" in the template copies the SSN digit at that position, and
                        ' every other character is copied as written: template "*****@@@@" with
                        ' SSN "123456789" gives "*****6789" before FormatSSN. An SSN shorter than
                        ' the template throws, and the result becomes Nothing.
                        Case "S"
                            Dim ssnmask As String = Mid(maskedData, 2, 9)
                            Dim maskedssn As New System.Text.StringBuilder
                            For i As Integer = 1 To ssnmask.Length
                                If Mid(ssnmask, i, 1) = "@" Then
                                    maskedssn.Append(e.SSN(i - 1))
                                Else
                                    maskedssn.Append(ssnmask(i - 1))
                                End If
                            Next
                            a(0) = FormatSSN(maskedssn.ToString)

                        ' Like "#", except an employee without ExtRef gets the template-masked SSN
                        ' in place of asterisks.
                        Case "E"
                            If CInt(e.ExtRef) <> 0 Then
                                a(0) = e.ExtRef
                            Else
                                Dim ssnmask As String = Mid(maskedData, 2, 9)
                                Dim maskedssn As New System.Text.StringBuilder
                                For i As Integer = 1 To ssnmask.Length
                                    If Mid(ssnmask, i, 1) = "@" Then
                                        maskedssn.Append(e.SSN(i - 1))
                                    Else
                                        maskedssn.Append(ssnmask(i - 1))
                                    End If
                                Next
                                a(0) = FormatSSN(maskedssn.ToString)
                            End If

                        ' The masked SSN goes first and the ExtRef, or "No ExtRef", second.
                        Case "1"
                            Dim ssnmask As String = Mid(maskedData, 2, 9)
                            Dim maskedssn As New System.Text.StringBuilder
                            For i As Integer = 1 To ssnmask.Length
                                If Mid(ssnmask, i, 1) = "@" Then
                                    maskedssn.Append(e.SSN(i - 1))
                                Else
                                    maskedssn.Append(ssnmask(i - 1))
                                End If
                            Next
                            a(0) = FormatSSN(maskedssn.ToString)
                            If CInt(e.ExtRef) <> 0 Then
                                a(1) = e.ExtRef
                            Else
                                a(1) = "No ExtRef"
                            End If

                        ' The reverse of "1": ExtRef, or "No ExtRef", first and the masked SSN
                        ' second.
                        Case "2"
                            If CInt(e.ExtRef) <> 0 Then
                                a(0) = e.ExtRef
                            Else
                                a(0) = "No ExtRef"
                            End If

                            Dim ssnmask As String = Mid(maskedData, 2, 9)
                            Dim maskedssn As New System.Text.StringBuilder
                            For i As Integer = 1 To ssnmask.Length
                                If Mid(ssnmask, i, 1) = "@" Then
                                    maskedssn.Append(e.SSN(i - 1))
                                Else
                                    maskedssn.Append(ssnmask(i - 1))
                                End If
                            Next
                            a(1) = FormatSSN(maskedssn.ToString)

                        ' Any unknown mode character hides the SSN completely.
                        Case Else
                            a(0) = FormatSSN(New String("*"c, 9))

                    End Select
                End If
            Else

                ' EMPMASK is matched as a whole value, so only a single "#", "*" or "%" selects a
                ' mode; anything longer falls to the full mask.
                maskedData = EntryPoint._SecuritySettings("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(maskedData)) Then
                    Select Case maskedData
                        Case "#"
                            If CInt(e.ExtRef) <> 0 Then
                                a(0) = e.ExtRef
                            Else
                                a(0) = FormatSSN(New String("*"c, 9))
                            End If
                        Case "*"
                            a(0) = FormatSSN(New String("*"c, 9))
                        Case "%"
                            a(0) = "***-**-" & Mid(e.SSN, 6, 4)
                        Case Else
                            a(0) = FormatSSN(New String("*"c, 9))
                    End Select
                Else
                    ' With neither setting filled in, the SSN is shown formatted but unmasked.
                    a(0) = FormatSSN(e.SSN)
                End If
            End If
        Catch
            ' The caller gets Nothing, not a partly filled array, when any step fails.
            a = Nothing

        End Try

        Return a

    End Function

    ''' <summary>
    ''' The two True flags are passed straight to TELTANORFormPrinter.PrintForm.
    ''' </summary>
    Private Sub PrintForm()
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Sets the window icon and the menu images and tooltips; the navigation items get the same
    ''' image on both the menu and the toolbar.
    ''' </summary>
    Private Sub SetupMenuIcons()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmSave.ToolTipText = "Save"
        tsmSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsmFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsbFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsmNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsbNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsmPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsbPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsmLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsbLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
    End Sub

    ''' <summary>
    ''' Tooltips name the shortcut keys, but they only set the text shown; no key handling is set up
    ''' here.
    ''' </summary>
    Private Sub SetupToolbar()
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    End Sub

    ''' <summary>
    ''' Builds "Last, First M" from trimmed parts: "Doe ", "Jane" and "Q" give "Doe, Jane Q".
    ''' </summary>
    Private Function getDisplayedName(emp As Employee) As String
        Dim fullName As New Text.StringBuilder
        fullName.Append(Trim(emp.LastName))
        fullName.Append(",")
        fullName.Append(Space(1))
        fullName.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) IsNot Nothing Then
            fullName.Append(Space(1))
            fullName.Append(Trim(emp.MiddleInitial))
        End If
        Return fullName.ToString
    End Function

End Class
