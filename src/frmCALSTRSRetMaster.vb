' Shows one employee's retirement master data and saves the editable name and birth date back to
' the server. On load, and again on each First/Previous/Next/Last move through the shared employee
' pool, the form clears its controls and fetches the employee's retirement master rows through the
' RetMaster object. It fills the employee fields from those rows, then fetches the single editable
' record with a raw socket command and loads it into the name and birth-date boxes. Both fetches
' send a request and then spin on Application.DoEvents until a callback clears the shared
' _IsSearching/_IsProcessing flags. The wait cursor doubles as a busy guard, so the order in which
' the cursor is set and reset matters. SaveData builds a fresh record from the screen and sends it
' in one server call.
Option Explicit On
Option Infer Off
Imports System.Text
Public Class frmCALSTRSRetMaster
#Region " Private Constants "

    Private _DEFAULTDESC As String = "Retirement Master (CalSTRS)"

#End Region

#Region " Private Shared Data "

    ''' <summary>
    ''' Helper used by LoadEmpFields to fill the two external-reference strings shown after the
    ''' employee name.
    ''' </summary>
    Private _SSNClass As SSNClass = New SSNClass
    ''' <summary>
    ''' Starts in add mode; every change should go through the Mode property so the status strip
    ''' mode panel stays in step.
    ''' </summary>
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMODE
    ''' <summary>
    ''' Holds the SSN followed by the mode name (for example "123456789ADDMODE"); rebuilt when the
    ''' employee changes and when LoadRetCAMasterSTRS switches back to add mode.
    ''' </summary>
    Private _MyID As String
    Private _Header As String
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Full employee object fetched from the server by the CurrentEmployee setter; keeps its
    ''' previous value if that fetch throws.
    ''' </summary>
    Private _CurrentEmployeePERPAY As Employee
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Public so other code can tell whether this form has finished DataForm_Load; cleared again in
    ''' FormClosed.
    ''' </summary>
    Public _IsLoaded As Boolean
    Private _MyLinkNode As LinkNode
    Private _MySocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

#End Region

#Region " Private Shared Data -- Server Access "

    ''' <summary>
    ''' Result of the last raw socket fetch; starts True, and only ProcessGetRetCAMasterSTRS sets it
    ''' to False (on a failure status), which GetRetCAMasterSTRS then returns.
    ''' </summary>
    Private _booDBCallSucessful As Boolean = True

#End Region

    ''' <summary>
    ''' Search object for retirement master rows; GetRetMaster fills its search parameters and
    ''' RetMasterDataRcvd reads its results.
    ''' </summary>
    Private WithEvents _RetMaster As RetMaster = New RetMaster
    ''' <summary>
    ''' Parsed rows for the current employee, rebuilt by RetMasterDataRcvd and read by LoadEmpFields
    ''' to find the active retiree name.
    ''' </summary>
    Private _RetMasters() As TELTANORSystem.Databases.RETSYS.D_RET_MASTER
    ''' <summary>
    ''' Raw record strings as returned by the search, one per row, before parsing.
    ''' </summary>
    Private _RetMasterRecs As Collection

    ''' <summary>
    ''' Busy flags shared by both server fetches and by SaveData: _IsSearching means a request is
    ''' out, _IsProcessing means a reply is being handled; the wait loops spin until both are False.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private US As String = EntryPoint._SecuritySettings.Item("GETEMX")
    ''' <summary>
    ''' Editable record for the current employee, replaced with a new instance at the start of every
    ''' fetch and filled by the response handler.
    ''' </summary>
    Private _Ret_Ca_Master_STRS As TELTANORSystem.Databases.RETSYS.RET_CA_MASTER_STRS

    Private Const colLastName As String = "colLastName"
    Private Const colFirstName As String = "colFirstName"
    Private Const colMid As String = "colMid"
    Private Const colBirthDate As String = "colBirthDate"
    Private Const colProgram As String = "colProgram"
    Private Const colTier As String = "colTier"
    Private Const colMemTypeStart As String = "colMemTypeStart"
    Private Const colMemberType As String = "colMemberType"
    Private Const colStatus As String = "colStatus"
    Private Const colOrgCode As String = "colOrgCode"
    Private Const colAuditID As String = "colAuditID"
    Private Const colAuditDate As String = "colAuditDate"
    Private Const colAuditTime As String = "colAuditTime"
#Region " Form Constructors/Destructors "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' Any key press clears the status message.
    ''' </summary>
    Private Sub frmCALSTRSRetMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        DisplayStatus("")
    End Sub

    ''' <summary>
    ''' Clears the status message whenever the mouse moves over the form, since this handler is
    ''' wired to MouseMove.
    ''' </summary>
    Private Sub frmCALSTRSRetMaster_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        DisplayStatus("")
    End Sub

    Private Sub DataForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    ''' <summary>
    ''' Saves the form's size and position on every close so LoadFormSettings can restore them next
    ''' time.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
    End Sub

    ''' <summary>
    ''' The order matters: the status strip manager must exist before progress and employee-name
    ''' display, the gender list must be filled before LoadEmpFields selects from it, and
    ''' GetRetMaster must fill _RetMasters before LoadEmpFields reads it.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' _SSManager is still Nothing here, so DisplayMode does nothing and the mode panel keeps
        ' the text SetUpStatusStrips gives it.
        Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMODE

        SetupIcons()
        SetUpStatusStrips()
        SetupGender()
        ' Restores saved size and position, using 882 by 336 as the default size.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 882, 336, "")
        ' Going through the property also builds _MyID and fetches the full employee object.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        btnSSN.Enabled = EnableSSNBtn()
        ClearScreen()
        GetRetMaster()
        LoadEmpFields()
        GetRetCAMasterSTRS()
        LoadRetCAMasterSTRS()
        _IsLoaded = True
    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint from Description and the district string; any error is
    ''' ignored so painting never fails.
    ''' </summary>
    Private Sub frmCARTACC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub
#End Region

#Region " Window Methods "

    ''' <summary>
    ''' Copies the fetched record into the editable boxes when its DiNo is set; otherwise warns the
    ''' user and puts the form in view mode. Always returns an empty string.
    ''' </summary>
    Private Function LoadRetCAMasterSTRS() As String
        If Not _Ret_Ca_Master_STRS.DiNo Is Nothing Then
            With _Ret_Ca_Master_STRS
                qtxtLastName.Text = .LastName
                qtxtFirstName.Text = .FirstName
                qtxtMiddleInit.Text = .MidInit
                dtpBirthDate.Value = .BirthDate
            End With
            ' Moving to an employee that has a record after one that did not leaves the form in
            ' view mode, so this switches it back to add mode and rebuilds the ID with the new
            ' mode.
            If Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEWMODE Then
                Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMODE
                _MyID = _CurrentEmployee.SSN & Mode.ToString
            End If
        Else
            MsgBox("This employee does not have ret_ca_master_strs data ", MsgBoxStyle.Critical, TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ApplicationFriendlyName)
            Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEWMODE
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Fills the read-only employee fields. The status strip name reads as the displayed name, five
    ''' spaces, then both external references separated by one space; each reference is trimmed and
    ''' starts out empty in case the helper leaves it unset.
    ''' </summary>
    Private Sub LoadEmpFields()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        Dim ExtRef() As String = New String(1) {}
        Dim sb As New StringBuilder
        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Space(5))
        ExtRef(0) = ""
        ExtRef(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, ExtRef)
        sb.Append(Trim(ExtRef(0)))
        sb.Append(Space(1))
        sb.Append(Trim(ExtRef(1)))
        DisplayEmployeeName(sb.ToString)
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        ' The gender combo items carry gender codes as tags (see SetupGender), so this picks the
        ' item whose tag matches the employee's gender string.
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))
        Dim Name As String = ""
        ' Takes the first row with status "A" and joins first name, middle initial and last name
        ' with single spaces, for example "MARY J SMITH"; if no row is active the retire-name box
        ' stays empty.
        For Each rec As TELTANORSystem.Databases.RETSYS.D_RET_MASTER In _RetMasters
            If rec.DrmStatus = "A" Then
                Name = rec.DrmFirstName + " " + rec.DrmMidInit + " " + rec.DrmLastName
                Exit For
            End If
        Next
        qtxtRetireName.Text = Name
    End Sub

    ''' <summary>
    ''' Each valid gender code becomes one item whose text is the description and whose tag is the
    ''' code.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()
        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray, Sub(s As String) qcboGender.AddItem(GetGenderDescription(s), s))
    End Sub

    Private Sub SetUpStatusStrips()
        ' The manager is created against this form and then told which panels to build; the lower
        ' strip is the main one and the initial mode shown is change.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(bolShowMessagePanel:=True, _
                                     bolShowProgressbarPanel:=True, _
                                     bolShowDirtyPanel:=True, _
                                     bolShowModePanel:=True, _
                                     bolShowUserNamePanel:=True, _
                                     bolShowCurrentDatePanel:=True, _
                                     bolShowCurrentTimePanel:=True, _
                                     bolShowRecordNumberPanel:=True, _
                                     bolShowDatabaseModePanel:=True, _
                                     SSMode:=TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.LowerStatusStrip, _
                                     InitialMode:=TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.CHANGEMODE)
        ' Rebuilds the upper strip in a fixed order: employee name, message, progress, data-access
        ' mode, then a dirty label. The shared panels are captured before Clear so they can be
        ' added back; any error leaves the strip as the manager built it.
        Try
            Dim M As ToolStripItem = _SSManager.MessagePanel
            Dim P As ToolStripItem = _SSManager.ProgressbarPanel
            Dim D As ToolStripItem = _SSManager.DataAccessModePanel
            Dim L1 As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(L1, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(L1, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            L1.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName looks this label up by this name, so the name must not change.
            L1.Name = "EmployeePanel"
            L1.AutoSize = True
            L1.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            L1.Text = "Employee Name"
            Dim X As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(X, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(X, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            X.DisplayStyle = ToolStripItemDisplayStyle.Text
            X.Name = "DirtyPanel"
            X.AutoSize = True
            X.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            X.Text = ""
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(L1)
            _SSManager.UpperStatusStrip.Items.Add(M)
            _SSManager.UpperStatusStrip.Items.Add(P)
            _SSManager.UpperStatusStrip.Items.Add(D)
            _SSManager.UpperStatusStrip.Items.Add(X)
        Catch ex As Exception
        End Try
        ' Sets up the progress bar hidden and in marquee style; StartProgress and CloseProgress
        ' only toggle its style, value and visibility.
        Try
            _SSManager.DataAccessModePanel.Text = "Change"
            tspProgress = _SSManager.ProgressbarPanel
            With tspProgress
                .Visible = False
                .ForeColor = System.Drawing.Color.LightCoral
                .Minimum = 0
                .Maximum = 100
                .Step = 1
                .Value = 0
                .MarqueeAnimationSpeed = 250
                .Style = ProgressBarStyle.Marquee
            End With
            ' Both strips get the same RGB background color.
            _SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
            _SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The setter stores the employee, rebuilds _MyID and, for a numeric SSN, fetches the full
    ''' employee object from the server.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            _CurrentEmployee = Value
            _MyID = Value.SSN & Mode.ToString
            'this assumes that the key used for employee pool array in Employee class
            'is same as the .SSN field of the passed employee structure
            If _CurrentEmployee.SSN IsNot Nothing AndAlso IsNumeric(_CurrentEmployee.SSN) Then
                Try
                    ' The pool key is district, a literal "0", then SSN: district "12" and SSN
                    ' "123456789" give "120123456789".
                    Dim _EmpKey As String = _CurrentEmployee.District & "0" & _CurrentEmployee.SSN
                    _CurrentEmployeePERPAY = Employee.GetEmployee(EntryPoint._MySocketProxy, _EmpKey)
                Catch ex As Exception
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every assignment also refreshes the status strip mode panel through DisplayMode.
    ''' </summary>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            _MyMode = Value
            DisplayMode()
        End Set
    End Property

    ''' <summary>
    ''' The getter builds its value from the current employee's SSN and mode rather than reading
    ''' _MyID, and returns Nothing if that throws; the setter only writes _MyID.
    ''' </summary>
    Public Property ID() As String
        Get
            Try
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As String)
            _MyID = Value
        End Set
    End Property

#End Region


#Region " Event Handlers "

    Private Sub tsmSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSave.Click, tsbSave.Click
        SaveData()
    End Sub


    ''' <summary>
    ''' Closes only when SaveData reports success, so a failed save keeps the user's edits on
    ''' screen.
    ''' </summary>
    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        If SaveData() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the gender combo placed just to the right of its label when the label's text changes
    ''' its width.
    ''' </summary>
    Private Sub Label12_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.SizeChanged
        Try
            With Label12
                qcboGender.Left = .Left + .Width
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The wait cursor works as a busy guard: a click while another operation shows it is ignored.
    ''' Errors are swallowed and the cursor is always restored.
    ''' </summary>
    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click, tsmLast.Click
        If Me.Cursor <> Cursors.WaitCursor Then
            Try
                Me.Cursor = Cursors.WaitCursor
                ShowLastEmployee()
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbFirst.Click, tsmFirst.Click
        If Me.Cursor <> Cursors.WaitCursor Then
            Try
                Me.Cursor = Cursors.WaitCursor
                ShowFirstEmployee()
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNext.Click, tsmNext.Click
        If Me.Cursor <> Cursors.WaitCursor Then
            Try
                Me.Cursor = Cursors.WaitCursor
                ShowNextEmployee()
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click
        If Me.Cursor <> Cursors.WaitCursor Then
            Try
                Me.Cursor = Cursors.WaitCursor
                ShowPreviousEmployee()
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub btnSSN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        If Me.Cursor <> Cursors.WaitCursor Then
            Try
                Me.Cursor = Cursors.WaitCursor
                CloseForm(sender)
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()
    End Sub

#End Region

#Region " Display Methods "

    ''' <summary>
    ''' Records which control asked for the close before closing, so closing code can see who
    ''' started it.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing until SetUpStatusStrips has created the manager.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' Finds the label by the name given in SetUpStatusStrips; if the label or manager is missing,
    ''' the error is ignored.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        '   ***********************************************************
        '   Function    :   Public DisplayStatus
        '   Description :   Displays a message in the left
        '                   status bar pane.
        '   Parameters  :   message     As String
        '       message - infor to be displayed
        '   Returns     :   None
        '   Modifications:  9/08/2015 Changed to use TELTANORStatusStripMgr.
        '   ***********************************************************

        Try
            ' Also writes the message to the status log, tagged with the form name, when status
            ' logging is on; a logging error never blocks the on-screen message.
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region " Save Data and Close "

    ''' <summary>
    ''' Refuses to run while a fetch is in progress. It disables all four save commands so a second
    ''' save cannot start during the server call, and re-enables them on every return path. Returns
    ''' True only when the server reports success.
    ''' </summary>
    Public Function SaveData() As Boolean

        If _IsSearching Or _IsProcessing Then Return False

        DisplayStatus("Updating Records")
        tsbSave.Enabled = False
        tsbSaveClose.Enabled = False
        tsmSave.Enabled = False
        tsmSaveClose.Enabled = False
        Dim Result As GlobalServerCalls.UpdateRetCAMasterSTRSResult

        Dim Ret_CA_Master_STRS As New TELTANORSystem.Databases.RETSYS.RET_CA_MASTER_STRS
        With Ret_CA_Master_STRS
            Try
                ' The record sent is always built fresh from the screen, with DiNo fixed to "000",
                ' the SSN as a number, and birth date and names taken from the controls.
                .DiNo = "000"
                ' A 9-digit SSN is at most 999,999,999, which fits Int32 (max 2,147,483,647). A
                ' non-numeric SSN throws here, and the Catch restores the save items and returns
                ' False without sending the update.
                .Ssn = Convert.ToInt32(_CurrentEmployee.SSN)
                .BirthDate = dtpBirthDate.DateOnScreen
                .LastName = qtxtLastName.Text
                .FirstName = qtxtFirstName.Text
                .MidInit = qtxtMiddleInit.Text
            Catch ex As Exception
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
                MessageBox.Show("Update failed: " & ex.Message, _DEFAULTDESC, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Return False
            End Try
        End With
        ' The request carries the SSN string as the key next to the record.
        Dim ClarionUpdateRequest As New GlobalServerCalls.UpdateRetCAMasterSTRSRequest(_CurrentEmployee.SSN, Ret_CA_Master_STRS)
        Result = GlobalServerCalls.UpdateRetCAMasterSTRS(EntryPoint._MySocketProxy, ClarionUpdateRequest)
        tsbSave.Enabled = True
        tsbSaveClose.Enabled = True
        tsmSave.Enabled = True
        tsmSaveClose.Enabled = True
        If Result.Success Then
            MessageBox.Show("Update Succeeded", _DEFAULTDESC, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Return True
        Else
            MessageBox.Show("Update failed: " & Result.ErrMsg, _DEFAULTDESC, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Return False
        End If
    End Function

#End Region

#Region " Screen and control Routines "
    'Read and write methods for client/server
    Private Sub ClearScreen()
        qcboGender.Text = ""
        dtpBirthDate.ClearDate()
        qtxtDistrict.Text = ""
        qtxtEmpType.Text = ""
        qtxtLastName.Text = ""
        qtxtMiddleInit.Text = ""
        qtxtFirstName.Text = ""
        qtxtRetireName.Text = ""
    End Sub
    ''' <summary>
    ''' Moves to index 0 of the shared pool, but only when the current employee is found at a later
    ''' index. The menu and toolbar are disabled during the move and enabled again afterwards.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim idx As Integer = -1
        Dim newIDX As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                ' Finds the current employee by converting it back to a pool object; if this
                ' throws or finds no match, idx stays -1 and nothing moves.
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx >= 0 AndAlso idx <> 0 Then
                newIDX = 0
                If newIDX >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIDX)
                    ClearScreen()
                    ' The click handler set the wait cursor, and GetRetMaster returns at once
                    ' while it is showing, so it must be reset before the fetch.
                    Me.Cursor = Cursors.Default
                    GetRetMaster()
                    LoadEmpFields()
                    ' Reset again because GetRetCAMasterSTRS waits in a loop for as long as the
                    ' wait cursor is showing.
                    Me.Cursor = Cursors.Default
                    Call GetRetCAMasterSTRS()
                    LoadRetCAMasterSTRS()
                End If
            End If
        End If
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Moves one place back in the pool; at index 0 or when the employee is not found, nothing
    ''' changes. For example, from index 3 it loads index 2.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim idx As Integer = -1
        Dim newIDX As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx >= 0 AndAlso idx <> 0 Then
                newIDX = idx - 1
                If newIDX >= 0 Then
                    ClearScreen()
                    CurrentEmployee = EDFromEmployeePoolArray(newIDX)
                    Me.Cursor = Cursors.Default
                    GetRetMaster()
                    LoadEmpFields()
                    Me.Cursor = Cursors.Default
                    Call GetRetCAMasterSTRS()
                    LoadRetCAMasterSTRS()
                End If
            End If
        End If
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Jumps to the last pool entry unless the employee is already there or not found; in a pool of
    ''' 10, from index 3 it loads index 9.
    ''' </summary>
    Private Sub ShowLastEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim idx As Integer = -1
        Dim newIDX As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx >= 0 _
            AndAlso idx < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                newIDX = EmployeeLoader.EmployeePoolArray.Length - 1
                If newIDX >= 0 Then
                    ClearScreen()
                    CurrentEmployee = EDFromEmployeePoolArray(newIDX)
                    Me.Cursor = Cursors.Default
                    GetRetMaster()
                    LoadEmpFields()
                    Me.Cursor = Cursors.Default
                    Call GetRetCAMasterSTRS()
                    LoadRetCAMasterSTRS()
                End If
            End If
        End If
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Moves one place forward; the bound check stops at the last entry, so in a pool of 10, index
    ''' 9 stays put and index 3 goes to 4.
    ''' </summary>
    Private Sub ShowNextEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim idx As Integer = -1
        Dim newIDX As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx >= 0 _
            AndAlso idx < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                newIDX = idx + 1
                If newIDX >= 0 Then
                    ClearScreen()
                    CurrentEmployee = EDFromEmployeePoolArray(newIDX)
                    Me.Cursor = Cursors.Default
                    GetRetMaster()
                    LoadEmpFields()
                    Me.Cursor = Cursors.Default
                    Call GetRetCAMasterSTRS()
                    LoadRetCAMasterSTRS()
                End If
            End If
        End If
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Converts the pool entry at the given index back into the data structure the form works with.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA

        Dim TmpEmpObject As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    ''' <summary>
    ''' Switching to blocks style first lets the value be reset to 0 before marquee animation starts
    ''' again.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    ''' <summary>
    ''' Peg fills the bar to 100 before hiding it; if setting the style or value throws, the bar is
    ''' still hidden.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100
            tspProgress.Visible = False
        Catch ex As Exception
            tspProgress.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Searches retirement master rows for the current employee's SSN and district with a two-space
    ''' status, then waits until RetMasterDataRcvd has filled _RetMasters. It returns at once,
    ''' leaving the old rows in place, while another fetch is running or the wait cursor is showing.
    ''' Always returns an empty string.
    ''' </summary>
    Private Function GetRetMaster() As String
        Dim _RetMasterMaster As New RetMaster
        If _IsSearching Or _IsProcessing Then Return ""
        If Me.Cursor = Cursors.WaitCursor Then Return ""
        Me.Cursor = Cursors.WaitCursor
        Dim Parms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With Parms
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            .Status = "  "
        End With
        _RetMaster.SearchParms = Parms
        Try
            ' The handler is added for each call and removes itself when it runs, so a given
            ' search delivers its rows only once.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)
            ' Keeps the UI pumping messages until the callback clears both flags; the callback has
            ' to run for this loop to end.
            While _IsSearching Or _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ' On failure the handler is removed by hand and the rows are emptied, so LoadEmpFields
            ' sees no active record.
            ReDim _RetMasters(-1)
            _IsSearching = False
            _IsProcessing = False
        Finally
            CloseProgress(True)
            Me.Cursor = Cursors.Default
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Turns the search result strings into parsed rows. It sets _IsProcessing before clearing
    ''' _IsSearching, so the wait loop in GetRetMaster keeps running until the array is complete.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _IsProcessing = True
        _IsSearching = False
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            ' If reading the results throws, an empty collection gives an empty array (bounds 0 to
            ' -1).
            _RetMasterRecs = New Collection
        End Try
        Dim Retrcd As TELTANORSystem.Databases.RETSYS.D_RET_MASTER
        Dim idx As Integer = 0
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each Arec As String In _RetMasterRecs
            Retrcd = New TELTANORSystem.Databases.RETSYS.D_RET_MASTER
            ' Each string is parsed using the socket proxy's server data type.
            Retrcd = Retrcd.FromString(Arec, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(idx) = Retrcd
            idx += 1
        Next
        ' Clearing this flag is what ends the wait loop in GetRetMaster.
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Used for the caption: the link node's trimmed description when one is set, otherwise the
    ''' default title.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function


    ''' <summary>
    ''' Toggles the formatted SSN label and relabels the button to match.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible = True Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

#End Region

#Region " USERSEC Routines "

    Private Sub GetUsersec()
        '   set the default mode to Add
        Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADDMODE
    End Sub

#End Region

#Region " User Sec Enforcement"

    Private Function EnforceUserSecForDisplayPanel(ByVal e As Employee.EMP_DATA) As String()
        Dim ssnToReturn(1) As String
        Dim _mykey As String
        Try
            _mykey = EntryPoint._SecuritySettings.Item("GUIEMPID")
            btnSSN.Enabled = EnableSSNBtn()
            If Not (String.IsNullOrEmpty(Trim(_mykey))) Then
                If Mid(_mykey, 1, 10) = Space(10) Then
                    ssnToReturn(0) = FormatSSN(e.SSN)
                    Return ssnToReturn
                End If
                Select Case CStr(_mykey(0))
                    Case "#"
                        If CInt(e.ExtRef) <> 0 Then
                            ssnToReturn(0) = e.ExtRef
                        Else
                            ssnToReturn(0) = FormatSSN(New String("*"c, 9))
                        End If
                    Case "*"
                        ssnToReturn(0) = FormatSSN(New String("*"c, 9))
                    Case "%"
                        ssnToReturn(0) = "***-**-" & Mid(e.SSN, 6, 4)
                    Case "S"
                        Dim s As String = Mid(_mykey, 2, 9)
                        Dim returnvalue As New System.Text.StringBuilder
                        Dim i As Integer
                        For i = 1 To s.Length
                            If Mid(s, i, 1) = "@" Then
                                returnvalue.Append(e.SSN(i - 1))
                            Else
                                returnvalue.Append(s(i - 1))
                            End If

                        Next
                        ssnToReturn(0) = FormatSSN(returnvalue.ToString)
                    Case "E"
                        If CInt(e.ExtRef) <> 0 Then
                            ssnToReturn(0) = e.ExtRef
                        Else
                            Dim s As String = Mid(_mykey, 2, 9)
                            Dim returnvalue As New System.Text.StringBuilder
                            Dim i As Integer
                            For i = 1 To s.Length
                                If Mid(s, i, 1) = "@" Then
                                    returnvalue.Append(e.SSN(i - 1))
                                Else
                                    returnvalue.Append(s(i - 1))
                                End If
                            Next
                            ssnToReturn(0) = FormatSSN(returnvalue.ToString)
                        End If
                    Case "1"
                        Dim s As String = Mid(_mykey, 2, 9)
                        Dim returnvalue As New System.Text.StringBuilder
                        Dim i As Integer
                        For i = 1 To s.Length
                            If Mid(s, i, 1) = "@" Then
                                returnvalue.Append(e.SSN(i - 1))
                            Else
                                returnvalue.Append(s(i - 1))
                            End If

                        Next
                        ssnToReturn(0) = FormatSSN(returnvalue.ToString)
                        If CInt(e.ExtRef) <> 0 Then
                            ssnToReturn(1) = e.ExtRef
                        Else
                            ssnToReturn(1) = "No ExtRef"
                        End If

                    Case "2"
                        If CInt(e.ExtRef) <> 0 Then
                            ssnToReturn(0) = e.ExtRef
                        Else
                            ssnToReturn(0) = "No ExtRef"
                        End If
                        Dim s As String = Mid(_mykey, 2, 9)
                        Dim returnvalue As New System.Text.StringBuilder
                        Dim i As Integer
                        For i = 1 To s.Length
                            If Mid(s, i, 1) = "@" Then
                                returnvalue.Append(e.SSN(i - 1))
                            Else
                                returnvalue.Append(s(i - 1))
                            End If

                        Next
                        ssnToReturn(1) = FormatSSN(returnvalue.ToString)
                    Case Else
                        ssnToReturn(0) = FormatSSN(New String("*"c, 9))
                End Select
            Else
                _mykey = EntryPoint._SecuritySettings.Item("EMPMASK")
                If Not (String.IsNullOrEmpty(Trim(_mykey))) Then

                    Select Case _mykey
                        Case "#"
                            If CInt(e.ExtRef) <> 0 Then
                                ssnToReturn(0) = e.ExtRef
                            Else
                                ssnToReturn(0) = FormatSSN(New String("*"c, 9))
                            End If
                        Case "*"
                            ssnToReturn(0) = FormatSSN(New String("*"c, 9))
                        Case "%"
                            ssnToReturn(0) = "***-**-" & Mid(e.SSN, 6, 4)
                        Case Else
                            ssnToReturn(0) = FormatSSN(New String("*"c, 9))
                    End Select
                Else
                    ssnToReturn(0) = FormatSSN(e.SSN)

                End If

            End If
            Return ssnToReturn
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region
    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)
        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)

        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
    End Sub
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim NameToReturn As New StringBuilder
        NameToReturn.Append(Trim(emp.LastName))
        NameToReturn.Append(",")
        NameToReturn.Append(Space(1))
        NameToReturn.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) IsNot Nothing Then
            NameToReturn.Append(Space(1))
            NameToReturn.Append(Trim(emp.MiddleInitial))
        End If

        Return NameToReturn.ToString
    End Function

#Region " Server Access Methods "

    ''' <summary>
    ''' Sends the raw read command for the current employee's editable record and blocks until the
    ''' response handler or the timeout handler clears _IsProcessing. Returns the shared success
    ''' flag.
    ''' </summary>
    Private Function GetRetCAMasterSTRS() As Boolean
        '   ***********************************************************
        '   Function    :   GetRetCAMasterSTRS
        '   Description :   Retrieves the RetCaMasterSTRS for a particular
        '                   employee.
        '   Created     :   1/06/2010
        '   Parameters  :   
        '   Returns     :   True if the server call succeeded
        '   ***********************************************************
        Dim strUpdate As String = ""
        ' The SSN is left-padded with zeros to nine characters, so "12345" is sent as "000012345".
        strUpdate &= _CurrentEmployee.SSN.PadLeft(9, "0"c)

        ' Waits for any other operation showing the wait cursor to finish before taking the cursor
        ' itself.
        Do While Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
        Loop
        Me.Cursor = Cursors.WaitCursor
        _IsProcessing = True
        ' A new empty record replaces the previous employee's, so if no record arrives
        ' LoadRetCAMasterSTRS tests the DiNo of this empty instance.
        _Ret_Ca_Master_STRS = New TELTANORSystem.Databases.RETSYS.RET_CA_MASTER_STRS
        ' Caching is turned off and earlier records are cleared so the reply holds only this
        ' employee's data.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = False
        ' Both handlers are attached before the command is sent so an early reply or timeout is
        ' not missed; both are removed after the wait.
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetRetCAMasterSTRS
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = EntryPoint._MySocketProxy
        With _MySocket
            .TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
            ' Command "03" with option "23" is what ProcessGetRetCAMasterSTRS filters on; the
            ' padded SSN travels as the command data.
            .CommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(.TaskInfo, "03", "23", "00", "N", strUpdate)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        ' Only ProcessGetRetCAMasterSTRS or HandleTimeout can end this loop, by clearing
        ' _IsProcessing.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetRetCAMasterSTRS
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
        Return _booDBCallSucessful
    End Function

    ''' <summary>
    ''' Reacts only to replies for command "03" option "23". Status "01" keeps waiting, "02" carries
    ''' a record, "03" ends the wait normally, and "04" or any other status ends it and marks the
    ''' call failed.
    ''' </summary>
    Private Sub ProcessGetRetCAMasterSTRS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "03" And MH.strOption = "23" Then
            Dim lngRecSize As Integer = CInt(MH.strRec_Size)
            Dim intNumRecs As Integer = CInt(MH.strNum_Recs)

            Select Case MH.strStatus
                Case "01"
                    _IsProcessing = True
                Case "02"
                    _IsProcessing = True
                    Try
                        ' The record is the first lngRecSize characters of the payload; if parsing
                        ' fails, the empty record stays in place.
                        _Ret_Ca_Master_STRS = _Ret_Ca_Master_STRS.FromString(Mid(strInfo, 1, lngRecSize), EntryPoint._MySocketProxy.ServerDataType)
                    Catch ex As Exception
                    End Try

                Case "03"
                    _IsProcessing = False
                Case "04"
                    _IsProcessing = False
                    _booDBCallSucessful = False
                Case Else
                    _IsProcessing = False
                    _booDBCallSucessful = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' On a server timeout, detaches both handlers and clears _IsProcessing so the wait loop in
    ''' GetRetCAMasterSTRS can end; the success flag is left as it was. It also closes the global
    ''' progress display rather than this form's progress bar.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetRetCAMasterSTRS
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsProcessing = False
        Try
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
