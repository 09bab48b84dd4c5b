' Drives a Windows form that submits pre-list, final and interim final report jobs for two
' retirement systems, PERS and STRS, including numbered PERS group variants, chosen through
' LaunchType before the form loads. On load it works out a default reporting period and asks
' MTransCtl, through the socket proxy, about that period and up to two earlier months until it
' finds an open one. It then fills the month, year and district controls and queries the status of
' the period on screen. Each query reply arrives through a one-shot NotifyGetRecordsDone handler
' that sets the shared flags _IsOpenPeriod and _IsExistingPeriod, and those flags decide whether
' Submit is enabled. Submit validates the screen and builds a PrelistFinalSTRSorPERS.SubmitParms
' with the stream file, district and group code for the launch type. It hands that to the shared
' submitter, whose completion callback updates the status strip.
Option Strict Off
Option Explicit On

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANOR_WINSOCK_PROTOCOL
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures.Constants
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORCartStandards.CARTStandards


''' <summary>
''' LaunchType must be set before the form is shown, because DataForm_Load reads it to choose the
''' layout, month lists and period rules. If it is left at its default, no layout branch runs and
''' Description falls back to the PERS final text.
''' </summary>
Friend Class frmPERSSTRSPreListandFinal


    ''' <summary>
    ''' Selects which report job the form builds. The first member is the default value, and no
    ''' layout, period or submit-enable branch handles it. The numbered PERS members map in
    ''' SubmitData to GroupID strings of the same digits, so adding a member needs a case in every
    ''' Select Case in this class.
    ''' </summary>
    Public Enum eLaunchType
        LAUCHTYPENOTSET
        STRS_PRELIST
        STRS_FINAL
        PERS_PRELIST
        PERS_FINAL
        STRS_INTERIM_FINAL
        PERS_INTERIM_FINAL
        PERS_PRELIST_GROUP10
        PERS_PRELIST_GROUP11
        PERS_PRELIST_GROUP12
        PERS_PRELIST_GROUP13
        PERS_PRELIST_GROUP14
        PERS_PRELIST_GROUP15
        PERS_PRELIST_GROUP16
        PERS_PRELIST_GROUP17
        PERS_PRELIST_GROUP18
        PERS_PRELIST_GROUP19
        PERS_PRELIST_GROUP99
        PERS_FINAL_GROUP10
        PERS_FINAL_GROUP11
        PERS_FINAL_GROUP12
        PERS_FINAL_GROUP13
        PERS_FINAL_GROUP14
        PERS_FINAL_GROUP15
        PERS_FINAL_GROUP16
        PERS_FINAL_GROUP17
        PERS_FINAL_GROUP18
        PERS_FINAL_GROUP19
    End Enum

    ''' <summary>
    ''' Both GetData and CheckPeriod attach their own NotifyGetRecordsDone handler to this object,
    ''' and each callback detaches itself. That is why the startup checks wait for one reply before
    ''' issuing the next request.
    ''' </summary>
    Private WithEvents _MTransCtl As New MTransCtl
    Private WithEvents _RetMaster As New RetMaster


    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
#Region "Spin Animation"
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
#End Region

#Region "Form Closing Data"

    Private _HatchColor As Color
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    Private _TypeDisp As String
#End Region

    Private _LaunchType As eLaunchType
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    Private _qcboMonth_KeyIsDown As Boolean
    ''' <summary>
    ''' True from CheckPeriod until CheckPeriodResponse runs; CheckPeriods loops on it so that the
    ''' startup queries run one after another.
    ''' </summary>
    Private _DoingPerCheck As Boolean = False
    ''' <summary>
    ''' Counts the answered startup period checks; DataForm_Load waits until this reaches 3 or an
    ''' open period has been found.
    ''' </summary>
    Private _PeriodChecks As Integer = 0
    ''' <summary>
    ''' Set by both record callbacks when the status is C, O or R; it enables Submit for pre-list
    ''' launches.
    ''' </summary>
    Private _IsExistingPeriod As Boolean = False
    ''' <summary>
    ''' Set when the status is O or R; it enables Submit for final and interim final launches and
    ''' ends the startup search.
    ''' </summary>
    Private _IsOpenPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""
    ''' <summary>
    ''' Default reporting month and year. SetPrevPeriod computes them, CheckPeriodResponse
    ''' overwrites them with any open period it finds, and DataForm_Load then selects them in the
    ''' month and year controls.
    ''' </summary>
    Private _PrevMonth As Integer
    Private _PrevYear As Integer

    Private _TransCtlRec As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL

    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Description uses these captions when no MyLinkNode is set, and the first four characters
    ''' become _TypeDisp.
    ''' </summary>
    Private _DEFAULTDESC_PERS_FINAL As String = "PERS Final Report / Data File (CARTFLP)"
    Private _DEFAULTDESC_PERS_INTERIM_FINAL As String = "PERS Interim Final Report / Data File (CARTIFP)"
    Private _DEFAULTDESC_PERS_PRELIST As String = "PERS Pre-List Report (CARTPLP)"
    Private _DEFAULTDESC_STRS_FINAL As String = "STRS Final Report / Data File (CARTFLS)"
    Private _DEFAULTDESC_STRS_INTERIM_FINAL As String = "STRS Interim Final Report / Data File (CARTIFS)"
    Private _DEFAULTDESC_STRS_PRELIST As String = "STRS Pre-List Report (CARTPLS)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP10 As String = "PERS Pre-List Report for Group 10 (CARTPLPG10)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP11 As String = "PERS Pre-List Report for Group 11 (CARTPLPG11)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP12 As String = "PERS Pre-List Report for Group 12 (CARTPLPG12)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP13 As String = "PERS Pre-List Report for Group 13 (CARTPLPG13)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP14 As String = "PERS Pre-List Report for Group 14 (CARTPLPG14)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP15 As String = "PERS Pre-List Report for Group 15 (CARTPLPG15)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP16 As String = "PERS Pre-List Report for Group 16 (CARTPLPG16)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP17 As String = "PERS Pre-List Report for Group 17 (CARTPLPG17)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP18 As String = "PERS Pre-List Report for Group 18 (CARTPLPG18)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP19 As String = "PERS Pre-List Report for Group 19 (CARTPLPG19)"
    Private _DEFAULTDESC_PERS_PRELIST_GROUP99 As String = "PERS Pre-List Report for all Group and Non-Group data (CARTPLPG99)"

    Private _DEFAULTDESC_PERS_FINAL_GROUP10 As String = "PERS Final Report / Data File for Group 10 (CARTPLPG10)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP11 As String = "PERS Final Report / Data File for Group 11 (CARTPLPG11)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP12 As String = "PERS Final Report / Data File for Group 12 (CARTPLPG12)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP13 As String = "PERS Final Report / Data File for Group 13 (CARTPLPG13)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP14 As String = "PERS Final Report / Data File for Group 14 (CARTPLPG14)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP15 As String = "PERS Final Report / Data File for Group 15 (CARTPLPG15)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP16 As String = "PERS Final Report / Data File for Group 16 (CARTPLPG16)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP17 As String = "PERS Final Report / Data File for Group 17 (CARTPLPG17)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP18 As String = "PERS Final Report / Data File for Group 18 (CARTPLPG18)"
    Private _DEFAULTDESC_PERS_FINAL_GROUP19 As String = "PERS Final Report / Data File for Group 19 (CARTPLPG19)"

    ''' <summary>
    ''' When set, its trimmed Description replaces the default captions in the titles, the window
    ''' menu and the job-history text.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Passing True to WindowMenu_Add removes this form from the window menu that DataForm_Load
    ''' added it to.
    ''' </summary>
    Private Sub frmPERSSTRSPreListandFinal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub
    ''' <summary>
    ''' Stops every timer so that no tick, including the one that hides the progress bar, fires
    ''' against a closing form.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        tmrCloseProgress.Enabled = False
        _CloseCancelled = False
        tmrStatus.Enabled = False
        tmrRotate.Enabled = False
    End Sub

    ''' <summary>
    ''' The order of these steps matters. The status strip must exist before StartProgress and
    ''' DisplayStatus use it, and the controls stay disabled while the period search runs. The
    ''' period fields must be settled before the month and year controls are filled and GetData
    ''' queries them.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        tmrStatus.Enabled = True
        tmrRotate.Enabled = True
        SetupMenuIcons()
        qdtpCutoffDate.ClearDate()
        FormHolding(True)
        SetPrevPeriod()
        CheckPeriods()
        ' CheckPeriods can return while its third request is still pending. This loop pumps
        ' messages until that reply has been counted or an earlier check has found an open period.
        While Not (_PeriodChecks = 3 Or _IsOpenPeriod)
            Application.DoEvents()
        End While
        ' For the default captions, the first four characters are PERS or STRS.
        _TypeDisp = Microsoft.VisualBasic.Left(Description(), 4)
        qcboMonth.Items.Clear()
        LoadDistrictDropdown()
        ' Both system families place the year and month controls at the same fixed positions, with
        ' each label placed just left of its control, and both show the month ID combo. An unset
        ' launch type keeps the designer layout.
        Select Case LaunchType
            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99, eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                qlMonthID.Location = New Point(qcboMonthID.Left - qlMonthID.Width - 2, 56)
                qtxtYear.Location = New Point(153, 53)
                qlYear.Location = New Point(qtxtYear.Left - qlYear.Width - 2, 56)
                qcboMonth.Location = New Point(256, 52)
                qlMonth.Location = New Point(qcboMonth.Left - qlMonth.Width - 3, 56)
                qcboMonthID.Visible = True
                qlMonthID.Visible = True
            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL
                qlMonthID.Location = New Point(qcboMonthID.Left - qlMonthID.Width - 2, 56)
                qtxtYear.Location = New Point(153, 53)
                qlYear.Location = New Point(qtxtYear.Left - qlYear.Width - 2, 56)
                qcboMonth.Location = New Point(256, 52)
                qlMonth.Location = New Point(qcboMonth.Left - qlMonth.Width - 3, 56)
                qcboMonthID.Visible = True
                qlMonthID.Visible = True
        End Select

        ' Each branch fills the month list for its system and decides which inputs appear.
        ' Pre-lists show the district box and the cutoff date, interim finals show the file
        ' version and the district combo, and plain and group finals show neither.
        Select Case LaunchType

            Case eLaunchType.PERS_FINAL, eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                LoadPERSMonthCombo2(qcboMonth)
                Me.Text = "Create " & Description()
                lblScreenTitle.Text = "Create " & Description()
                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99
                LoadPERSMonthCombo2(qcboMonth)
                Me.Text = "Create " & Description()
                lblScreenTitle.Text = "Create " & Description()
                lblDistrict.Visible = True
                qtbDistrict.Visible = True
                lblCutoff.Visible = True
                qdtpCutoffDate.Visible = True
                qdtpCutoffDate.Enabled = True
                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.PERS_INTERIM_FINAL
                LoadPERSMonthCombo2(qcboMonth)
                Me.Text = "Create " & Description()
                lblScreenTitle.Text = "Create " & Description()
                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = True
                qlInterimInfo.Visible = True
                qtbInterimFileVersion.Visible = True
                cboDistricts.Visible = True
                lblDino00forAll.Visible = True
                lblDino.Visible = True

            Case eLaunchType.STRS_FINAL
                LoadSTRSMonthCombo(qcboMonth)
                Me.Text = "Create " & Description()
                lblScreenTitle.Text = "Create " & Description()
                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False

            Case eLaunchType.STRS_PRELIST
                LoadSTRSMonthCombo(qcboMonth)
                Me.Text = "Create " & Description()
                lblScreenTitle.Text = "Create " & Description()
                lblDistrict.Visible = True
                qtbDistrict.Visible = True
                lblCutoff.Visible = True
                qdtpCutoffDate.Visible = True
                qdtpCutoffDate.Enabled = True
                qlInterim.Visible = False
                qlInterimInfo.Visible = False
                qtbInterimFileVersion.Visible = False
                cboDistricts.Visible = False
                lblDino00forAll.Visible = False
                lblDino.Visible = False
            Case eLaunchType.STRS_INTERIM_FINAL
                LoadSTRSMonthCombo(qcboMonth)
                Me.Text = "Create " & Description()
                lblScreenTitle.Text = "Create " & Description()
                lblCutoff.Visible = False
                qdtpCutoffDate.Visible = False
                qdtpCutoffDate.Enabled = False
                qlInterim.Visible = True
                qlInterimInfo.Visible = True
                qtbInterimFileVersion.Visible = True
                cboDistricts.Visible = True
                lblDino00forAll.Visible = True
                lblDino.Visible = True
        End Select

        ' qcboMonth is indexed from zero, so period month 3 selects index 2. Setting the index
        ' fires qcboMonth_SelectedIndexChanged, which reloads the month ID list and can reach
        ' GetData through qcboMonthID_SelectedIndexChanged before the explicit call below.
        qtxtYear.Text = _PrevYear
        qcboMonth.SelectedIndex = _PrevMonth - 1
        GetData()
        ' Setting Mode also refreshes the status panel text and sets the Submit buttons from the
        ' current period flags.
        Mode = DATA_FORM_MODE.CHANGE_MODE
        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description, False)
    End Sub
    ''' <summary>
    ''' Refreshes the caption on every repaint; any failure is ignored so that painting continues.
    ''' </summary>
    Private Sub frmPERSSTRSPreListandFinal_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
    Activate()
End Sub

    Public Property LaunchType() As eLaunchType
        Get
            Return _LaunchType
        End Get
        Set(ByVal value As eLaunchType)
            _LaunchType = value
        End Set
    End Property

    ''' <summary>
    ''' The setter pushes the new mode to the status strip and reapplies Submit enabling, so assign
    ''' the property rather than _MyMode.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _MyMode = Value
            DisplayMode()
            SetFormMode()
        End Set
    End Property

    ''' <summary>
    ''' The menu item goes through CloseForm so that the caller is recorded in _CloseCaller; the
    ''' toolbar button below closes the form directly.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub
    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click
        SubmitData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()
    End Sub
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                                                                     tsbSubmit.MouseEnter, _
                                                                                                     tsbPrintForm.MouseEnter, _
                                                                                                     tsbClose.MouseEnter, _
                                                                                                     tsmOptions.MouseEnter, _
                                                                                                     FileToolStripMenuItem.MouseEnter ' Activates the window if setting option is chosen

        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If

    End Sub
    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Creates the status strip manager that DisplayStatus and DisplayMode use, and keeps its
    ''' progress panel. The bar starts hidden in marquee style, and StartProgress and CloseProgress
    ''' switch it between marquee and a full block bar.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        ' Set up status strip and associated timer
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, , DATA_FORM_MODE.CHANGE_MODE)
        _SSManager.DataAccessModePanel.Text = "Change"

        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
            .Value = 0
        End With

    End Sub
    Private Sub SetupMenuIcons()

        ' Set form icon
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmSubmit, tsbSubmit, "icoEXECUTE24", Nothing)
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)


    End Sub
    ''' <summary>
    ''' A link node's description takes priority when one is set. Otherwise the launch type picks a
    ''' default caption, and the PERS final text covers the unset type.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Select Case LaunchType
                Case eLaunchType.PERS_FINAL
                    Return _DEFAULTDESC_PERS_FINAL
                Case eLaunchType.PERS_INTERIM_FINAL
                    Return _DEFAULTDESC_PERS_INTERIM_FINAL
                Case eLaunchType.PERS_PRELIST
                    Return _DEFAULTDESC_PERS_PRELIST
                Case eLaunchType.STRS_FINAL
                    Return _DEFAULTDESC_STRS_FINAL
                Case eLaunchType.STRS_INTERIM_FINAL
                    Return _DEFAULTDESC_STRS_INTERIM_FINAL
                Case eLaunchType.STRS_PRELIST
                    Return _DEFAULTDESC_STRS_PRELIST
                Case eLaunchType.PERS_PRELIST_GROUP10
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP10
                Case eLaunchType.PERS_PRELIST_GROUP11
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP11
                Case eLaunchType.PERS_PRELIST_GROUP12
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP12
                Case eLaunchType.PERS_PRELIST_GROUP13
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP13
                Case eLaunchType.PERS_PRELIST_GROUP14
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP14
                Case eLaunchType.PERS_PRELIST_GROUP15
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP15
                Case eLaunchType.PERS_PRELIST_GROUP16
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP16
                Case eLaunchType.PERS_PRELIST_GROUP17
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP17
                Case eLaunchType.PERS_PRELIST_GROUP18
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP18
                Case eLaunchType.PERS_PRELIST_GROUP19
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP19
                Case eLaunchType.PERS_PRELIST_GROUP99
                    Return _DEFAULTDESC_PERS_PRELIST_GROUP99
                Case eLaunchType.PERS_FINAL_GROUP10
                    Return _DEFAULTDESC_PERS_FINAL_GROUP10
                Case eLaunchType.PERS_FINAL_GROUP11
                    Return _DEFAULTDESC_PERS_FINAL_GROUP11
                Case eLaunchType.PERS_FINAL_GROUP12
                    Return _DEFAULTDESC_PERS_FINAL_GROUP12
                Case eLaunchType.PERS_FINAL_GROUP13
                    Return _DEFAULTDESC_PERS_FINAL_GROUP13
                Case eLaunchType.PERS_FINAL_GROUP14
                    Return _DEFAULTDESC_PERS_FINAL_GROUP14
                Case eLaunchType.PERS_FINAL_GROUP15
                    Return _DEFAULTDESC_PERS_FINAL_GROUP15
                Case eLaunchType.PERS_FINAL_GROUP16
                    Return _DEFAULTDESC_PERS_FINAL_GROUP16
                Case eLaunchType.PERS_FINAL_GROUP17
                    Return _DEFAULTDESC_PERS_FINAL_GROUP17
                Case eLaunchType.PERS_FINAL_GROUP18
                    Return _DEFAULTDESC_PERS_FINAL_GROUP18
                Case eLaunchType.PERS_FINAL_GROUP19
                    Return _DEFAULTDESC_PERS_FINAL_GROUP19
                Case Else
                    Return _DEFAULTDESC_PERS_FINAL
            End Select
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
    Public Sub ValidateData(ByVal data As Object)
    End Sub
    ''' <summary>
    ''' Builds the job parameters from the screen and the user settings, then submits them. Missing
    ''' input or any exception shows both a status message and a message box and returns before
    ''' anything is sent.
    ''' </summary>
    Public Sub SubmitData(ByVal data As Object)

        Dim DIStr As String


        DIStr = ZeroPad(UserDiNo, 3)

        Try

            Dim PSSP As New PrelistFinalSTRSorPERS.SubmitParms("dummy")

            ' Each launch type chooses the retirement system and the job stream file. All group
            ' pre-lists share one stream file and all group finals share another; only GroupID
            ' below tells them apart.
            Select Case LaunchType
                Case eLaunchType.PERS_FINAL
                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    PSSP.StreamFile = "rca320st.!pjsch.!pact"
                Case eLaunchType.PERS_PRELIST
                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    PSSP.StreamFile = "rca220st.!pjsch.!pact"
                Case eLaunchType.STRS_FINAL
                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.STRS
                    PSSP.StreamFile = "rca310st.!pjsch.!pact"
                Case eLaunchType.STRS_PRELIST
                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.STRS
                    PSSP.StreamFile = "rca210st.!pjsch.!pact"
                Case eLaunchType.PERS_INTERIM_FINAL
                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    PSSP.StreamFile = "rca321st.!pjsch.!pact"
                Case eLaunchType.STRS_INTERIM_FINAL
                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.STRS
                    PSSP.StreamFile = "rca311st.!pjsch.!pact"
                Case eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99
                    'rca222st.!pjsch.!pact

                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    PSSP.StreamFile = "rca222st.!pjsch.!pact"
                Case eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                    'rca322st.!pjsch.!pact


                    PSSP.RetirementType = PrelistFinalSTRSorPERS.eRetirementSystem.PERS
                    PSSP.StreamFile = "rca322st.!pjsch.!pact"

            End Select

      
            ' The user's district is padded to three digits, so 7 becomes 007, and the job year is
            ' the user's year passed through getFullYear.
            PSSP.District = UserDiNo.PadLeft(3, "0")
            PSSP.Year = getFullYear(UserYear)
            PSSP.Site = UserSite

            ' RTrim makes an all-blank year count as empty. The year text is sent as typed,
            ' because qtxtYear_Leave is the step that widens short numeric years.
            If RTrim(qtxtYear.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting year")
                MsgBox("Please enter a reporting year")
                Exit Sub
            End If
            PSSP.ReportPeriodYear = qtxtYear.Text

            If RTrim(qcboMonthID.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting month")
                MsgBox("Please enter a reporting month")
                Exit Sub
            End If

            ' Only the first two characters of the month ID are sent, so each list entry must
            ' start with a two-digit month. Text shorter than two characters throws, and the Catch
            ' below reports it.
            PSSP.ReportPeriodMonth = qcboMonthID.Text.Substring(0, 2)

            ' Final and interim launches hide the date picker, which was cleared at load, so they
            ' normally send ten blanks here.
            If isZeroDate(qdtpCutoffDate.DateOnScreen) Then
                PSSP.CutoffDate = Space(10)
            Else
                PSSP.CutoffDate = getMMDDYYYYDateFromDate(qdtpCutoffDate.DateOnScreen)
            End If

            Select Case LaunchType
                Case eLaunchType.STRS_INTERIM_FINAL, eLaunchType.PERS_INTERIM_FINAL
                    Dim InterVer As String
                    ' The version is trimmed and upper-cased before it is checked, so a lower-case
                    ' letter is accepted. It is required and must occur within the string of
                    ' digits and capital letters.
                    InterVer = qtbInterimFileVersion.Text.Trim.ToUpper
                    If InterVer = "" Then
                        DisplayStatus("The Interim file version is required")
                        MsgBox("The Interim file version is required")
                        Exit Sub
                    End If
                    If Not "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Contains(InterVer) Then
                        DisplayStatus("The Interim file version must be 0-9, A-Z")
                        MsgBox("The Interim file version must be 0-9, A-Z")
                        Exit Sub
                    End If
                    PSSP.InterimFileVersion = InterVer
                    ' A blank district or 00, the entry LoadDistrictDropdown inserts first, sends
                    ' two spaces with the all-districts flag Y. Any other entry sends that
                    ' district with flag N.
                    If Trim(cboDistricts.Text) = "" OrElse Trim(cboDistricts.Text) = "00" Then
                        PSSP.ReportDistrict = "  "
                        PSSP.AllDistFlag = "Y"
                    Else
                        PSSP.ReportDistrict = cboDistricts.Text
                        PSSP.AllDistFlag = "N"
                    End If
                Case eLaunchType.STRS_PRELIST, eLaunchType.PERS_PRELIST, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99
                    ' A pre-list with an empty district box still sends the user's own district,
                    ' but with the all-districts flag Y.
                    If Trim(qtbDistrict.Text) = "" Then
                        PSSP.ReportDistrict = UserDiNo
                        PSSP.AllDistFlag = "Y"
                    Else
                        PSSP.ReportDistrict = qtbDistrict.Text
                        PSSP.AllDistFlag = "N"
                    End If
                Case Else
                    ' Plain and group finals hide the district box, so they normally send two
                    ' spaces and flag Y.
                    If Trim(qtbDistrict.Text) = "" Then
                        PSSP.ReportDistrict = "  "
                        PSSP.AllDistFlag = "Y"
                    Else
                        PSSP.ReportDistrict = qtbDistrict.Text
                        PSSP.AllDistFlag = "N"
                    End If

            End Select


            ' Group launches send their two-digit group number, pre-list group 99 sends 99, and
            ' every other type sends an empty group.
            Select Case LaunchType
                Case eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_FINAL_GROUP10
                    PSSP.GroupID = "10"
                Case eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_FINAL_GROUP11
                    PSSP.GroupID = "11"
                Case eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_FINAL_GROUP12
                    PSSP.GroupID = "12"
                Case eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_FINAL_GROUP13
                    PSSP.GroupID = "13"
                Case eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_FINAL_GROUP14
                    PSSP.GroupID = "14"
                Case eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_FINAL_GROUP15
                    PSSP.GroupID = "15"
                Case eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_FINAL_GROUP16
                    PSSP.GroupID = "16"
                Case eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_FINAL_GROUP17
                    PSSP.GroupID = "17"
                Case eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_FINAL_GROUP18
                    PSSP.GroupID = "18"
                Case eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_FINAL_GROUP19
                    PSSP.GroupID = "19"
                Case eLaunchType.PERS_PRELIST_GROUP99
                    PSSP.GroupID = "99"
                Case Else
                    PSSP.GroupID = ""
            End Select

      
            ' The shared submitter gets this job's parameters only after every check above has
            ' passed.
            _PrelistFinalSTRSorPERS.FileParms = PSSP

        Catch ex As Exception
            DisplayStatus(ex.Message)
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Records this job's caption before the job starts.
        __LastLinkNodeText = Description()

        ' SubmitDone detaches this handler, so repeated submits do not stack handlers and each
        ' submit gets one completion callback.
        AddHandler _PrelistFinalSTRSorPERS.NotifySubmitDone, AddressOf SubmitDone
        _PrelistFinalSTRSorPERS.SubmitJob(_MySocketProxy)

        ' Refreshes the recent-jobs menu item now that a job has been sent.
        SetJobHistoryMenuState(tsmRecentJobs)

    End Sub
    ''' <summary>
    ''' Completion callback from the submitter. It always shows the returned message, and only a
    ''' successful submit clears the dirty flag and marks the form saved.
    ''' </summary>
    Private Sub SubmitDone(ByVal SubmitSucceeded As Boolean, ByVal msg As String)
        RemoveHandler _PrelistFinalSTRSorPERS.NotifySubmitDone, AddressOf SubmitDone
        DisplayStatus(msg)

        If SubmitSucceeded Then
            _IsDirty = False
            _IsSaved = True
        End If

    End Sub
    ''' <summary>
    ''' Records who asked for the close before closing; DataForm_FormClosing then resets
    ''' _CloseCancelled.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)

        _CloseCaller = caller

        Me.Close()

    End Sub
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' Does nothing until SetUpStatusStrips has created the manager.
    ''' </summary>
    Public Sub DisplayMode()
        If Not _SSManager Is Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub
    Public Sub DisplayData()
    End Sub
    ''' <summary>
    ''' Writes the message to the status log when logging is on and always to the status strip. Each
    ''' part has its own Try, so a logging failure does not stop the on-screen message.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)

        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception

        End Try
        Try
            If Not _SSManager Is Nothing Then _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try

    End Sub
    ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property
    ''' <summary>
    ''' Queries the status of the period on screen, taking the month from the first two characters
    ''' of the month ID and the year from the first four of the year box. The reply arrives in
    ''' TransCtlDataRcvd, which closes the progress bar started here, re-enables the form and
    ''' updates Submit.
    ''' </summary>
    Private Sub GetData()


        DisplayStatus("")
        StartProgress()

        ' Reads the current search parameters, changes the system, month and year, and writes them
        ' back, so any other search field keeps its value from the previous query.
        Dim P As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        lblStatus.Text = "Determining Reporting Period Status"

        Select Case LaunchType
            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99, eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                P.RetirementSystem = MTransCtl.eRetirementSystem.PERS
            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL
                P.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        End Select

        P.Month = Microsoft.VisualBasic.Left(qcboMonthID.Text, 2)
        P.Year = Microsoft.VisualBasic.Left(qtxtYear.Text, 4)

        _MTransCtl.SearchParms = P

        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(_MySocketProxy)


    End Sub

    ''' <summary>
    ''' Starts one startup status query for the given period, with the month zero-padded so that 3
    ''' becomes 03. _DoingPerCheck stays True until CheckPeriodResponse runs.
    ''' </summary>
    Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)

        _DoingPerCheck = True
        Dim P As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms

        Select Case LaunchType
            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99, eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                P.RetirementSystem = MTransCtl.eRetirementSystem.PERS
            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL
                P.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        End Select
        P.Month = ZeroPad(PerMonth, 2)
        P.Year = PerYear
        _MTransCtl.SearchParms = P

        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        _MTransCtl.GetRecords(_MySocketProxy)
        ' This runs before the reply arrives, so Submit reflects the flags left by the previous
        ' check.
        CheckSubmitEnable()

    End Sub
    ''' <summary>
    ''' Handles a startup query reply. Unlike TransCtlDataRcvd, an open or reopened period also
    ''' overwrites _PrevYear and _PrevMonth with the record's period, which is how the form
    ''' preselects the open period it found. A failed read counts as a new period. In every case the
    ''' check is counted and the wait flag is cleared, which releases the loops in CheckPeriods and
    ''' DataForm_Load.
    ''' </summary>
    Private Sub CheckPeriodResponse()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        Dim Rec As M_TRANS_CTL
        Try
            Rec = _MTransCtl.Requested_MTransCtl

            Select Case Rec.MtcStatus
                Case "C"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PrevYear = getFullYear(Rec.MtcRepYear)
                    _PrevMonth = Rec.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PrevYear = getFullYear(Rec.MtcRepYear)
                    _PrevMonth = Rec.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                ' Nothing, a blank and N are all reported as New, meaning neither existing nor
                ' open.
                Case "N", " ", Nothing
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select

        Catch ex As Exception
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _PeriodStatusMsg = "Reporting Period Status: New"

        End Try

        _PeriodChecks += 1
        _DoingPerCheck = False

    End Sub

    ''' <summary>
    ''' Handles the reply to GetData and keeps the record in _TransCtlRec. On an exception it jumps
    ''' past the label update, so the status label keeps its earlier text, but it still releases the
    ''' form and closes both progress indicators.
    ''' </summary>
    Private Sub TransCtlDataRcvd()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        Try
            _TransCtlRec = _MTransCtl.Requested_MTransCtl

            lblStatus.Text = "Reporting Period Status:"

            Select Case _TransCtlRec.MtcStatus
                Case "C"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                Case "N", " ", Nothing
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select

        Catch ex As Exception
            GoTo PostMove
        End Try

        lblStatus.Text = _PeriodStatusMsg

PostMove:
        ' The dirty flag is cleared because a period was just loaded. FormHolding(False) then
        ' enables every disabled top-level control, not only the ones DataForm_Load disabled.
        _IsDirty = False
        FormHolding(False)
        CheckSubmitEnable()

        ' Closes the global progress display first and then this form's status-strip bar.
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        Call CloseProgress()


    End Sub
    ''' <summary>
    ''' Holding disables each enabled top-level control and stops the timers. Releasing enables each
    ''' disabled top-level control, restarts the timers and calls SetFormMode so that the Submit
    ''' state is correct again. Controls inside containers follow their container's Enabled state.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim C As Control
        For Each C In Me.Controls
            If C.Enabled = onhold Then
                Try
                    C.Enabled = Not onhold
                Catch

                End Try
            End If
        Next

        tmrStatus.Enabled = Not onhold
        tmrRotate.Enabled = Not onhold
        If onhold = False Then SetFormMode()

    End Sub
    ''' <summary>
    ''' Add mode always disables Submit, change mode defers to the period flags, and any other mode
    ''' leaves the buttons as they are.
    ''' </summary>
    Private Sub SetFormMode()
        Select Case Mode
            Case DATA_FORM_MODE.ADD_MODE
                tsbSubmit.Enabled = False
                tsmSubmit.Enabled = False
            Case DATA_FORM_MODE.CHANGE_MODE
                CheckSubmitEnable()
        End Select

    End Sub
    ''' <summary>
    ''' A numeric year shorter than four characters is widened through getFullYear before the period
    ''' is queried again. Non-numeric text is left as it is and no query runs.
    ''' </summary>
    Private Sub qtxtYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Leave
        If IsNumeric(qtxtYear.Text) Then
            If qtxtYear.Text.Trim.Length < 4 Then qtxtYear.Text = getFullYear(qtxtYear.Text)
            GetData()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the month ID list for the newly chosen month and tries to keep the previous month
    ''' ID position.
    ''' </summary>
    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectedIndexChanged

        Try
            Dim CurSel As Integer = qcboMonthID.SelectedIndex
            ' With no prior selection, position 0 is used.
            If CurSel < 0 Then CurSel = 0
            If LaunchType = eLaunchType.STRS_FINAL OrElse LaunchType = eLaunchType.STRS_INTERIM_FINAL OrElse LaunchType = eLaunchType.STRS_PRELIST Then
                LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            Else
                LoadPERSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            End If
            ' For month positions below 13, a prior position above 6 is reset to 0, so position 8
            ' becomes 0 while position 4 is kept. Setting a position the new list lacks throws,
            ' and the Catch ignores it.
            If (qcboMonth.SelectedIndex < 13) AndAlso (CurSel > 6) Then CurSel = 0
            qcboMonthID.SelectedIndex = CurSel
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Queries the period again whenever a month ID is picked, as long as the year is numeric and a
    ''' month is chosen; the year is widened with getFullYear first.
    ''' </summary>
    Private Sub qcboMonthID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonthID.SelectedIndexChanged
        If qcboMonthID.SelectedIndex >= 0 Then
            If IsNumeric(qtxtYear.Text) And qcboMonth.Text.Trim.Length <> 0 Then
                qtxtYear.Text = getFullYear(qtxtYear.Text)
                GetData()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Switching to Blocks before zeroing the value and then back to Marquee restarts the bar from
    ''' empty.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub
    ''' <summary>
    ''' Shows a full block bar unless Peg is False and starts tmrCloseProgress, whose first tick
    ''' hides the bar. If anything fails, the bar is hidden at once.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub
    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

    ''' <summary>
    ''' Every kind of final needs an open or reopened period, while pre-lists only need the period
    ''' to exist, closed included. The unset launch type leaves the buttons unchanged.
    ''' </summary>
    Private Sub CheckSubmitEnable()
        Select Case LaunchType
            Case eLaunchType.STRS_FINAL, eLaunchType.PERS_FINAL, eLaunchType.STRS_INTERIM_FINAL, eLaunchType.PERS_INTERIM_FINAL, eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                If _IsOpenPeriod Then
                    tsbSubmit.Enabled = True
                    tsmSubmit.Enabled = True
                Else
                    tsbSubmit.Enabled = False
                    tsmSubmit.Enabled = False
                End If
            Case eLaunchType.STRS_PRELIST, eLaunchType.PERS_PRELIST, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99
                If _IsExistingPeriod Then
                    tsbSubmit.Enabled = True
                    tsmSubmit.Enabled = True
                Else
                    tsbSubmit.Enabled = False
                    tsmSubmit.Enabled = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Computes the default period from today's date.
    ''' </summary>
    Private Sub SetPrevPeriod()

        Dim ThisMonth As Integer = Now.Month
        Dim ThisYear As Integer = Now.Year

        Select Case LaunchType
            ' PERS uses the previous calendar month: month 5 gives 4 in the same year, and month 1
            ' gives 12 of the prior year.
            Case eLaunchType.PERS_PRELIST, eLaunchType.PERS_FINAL, eLaunchType.PERS_INTERIM_FINAL, eLaunchType.PERS_PRELIST_GROUP10, eLaunchType.PERS_PRELIST_GROUP11, eLaunchType.PERS_PRELIST_GROUP12, eLaunchType.PERS_PRELIST_GROUP13, eLaunchType.PERS_PRELIST_GROUP14, eLaunchType.PERS_PRELIST_GROUP15, eLaunchType.PERS_PRELIST_GROUP16, eLaunchType.PERS_PRELIST_GROUP17, eLaunchType.PERS_PRELIST_GROUP18, eLaunchType.PERS_PRELIST_GROUP19, eLaunchType.PERS_PRELIST_GROUP99, eLaunchType.PERS_FINAL_GROUP10, eLaunchType.PERS_FINAL_GROUP11, eLaunchType.PERS_FINAL_GROUP12, eLaunchType.PERS_FINAL_GROUP13, eLaunchType.PERS_FINAL_GROUP14, eLaunchType.PERS_FINAL_GROUP15, eLaunchType.PERS_FINAL_GROUP16, eLaunchType.PERS_FINAL_GROUP17, eLaunchType.PERS_FINAL_GROUP18, eLaunchType.PERS_FINAL_GROUP19
                If Now.Month <> 1 Then
                    ThisMonth = Now.Month - 1
                Else
                    ThisMonth = 12
                    ThisYear -= 1
                End If

            ' STRS numbers the previous month within a July-to-June year, labeled by the calendar
            ' year in which it ends. Month 10 gives period 3 with the year plus one, and month 1
            ' gives 6 in the same year. Month 7 gives 12 in the same year, because the increment
            ' and the decrement cancel.
            Case eLaunchType.STRS_PRELIST, eLaunchType.STRS_FINAL, eLaunchType.STRS_INTERIM_FINAL
                If ThisMonth >= 7 Then ThisYear += 1
                If ThisMonth > 7 Then
                    ThisMonth -= 7
                Else
                    ThisMonth += 5
                End If
                If ThisMonth = 12 Then ThisYear -= 1

        End Select

        _PrevMonth = ThisMonth
        _PrevYear = ThisYear

    End Sub
    ''' <summary>
    ''' Checks the default period and, while none is open, up to two earlier months, so at most
    ''' three queries run. It waits for the first two replies itself and leaves the third to the
    ''' loop in DataForm_Load, which watches _PeriodChecks.
    ''' </summary>
    Private Sub CheckPeriods()

        Dim ThisPerMonth As Integer = _PrevMonth
        Dim ThisPerYear As Integer = _PrevYear
        _PeriodChecks = 0
        CheckPeriod(ThisPerMonth, ThisPerYear)
        While _DoingPerCheck
            Application.DoEvents()
        End While
        If Not _IsOpenPeriod Then
            Dim P() As Integer
            P = GetPriorPeriod(ThisPerMonth, ThisPerYear)
            ThisPerMonth = P(0)
            ThisPerYear = P(1)
            CheckPeriod(ThisPerMonth, ThisPerYear)
            While _DoingPerCheck
                Application.DoEvents()
            End While
            If Not _IsOpenPeriod Then
                P = GetPriorPeriod(ThisPerMonth, ThisPerYear)
                ThisPerMonth = P(0)
                ThisPerYear = P(1)
                CheckPeriod(ThisPerMonth, ThisPerYear)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the previous month as a two-element array of month then year, so (4, Y) gives (3, Y)
    ''' and (1, Y) gives (12, Y - 1).
    ''' </summary>
    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()

        Dim D(1) As Integer

        If PerMonth <> 1 Then

            PerMonth -= 1

        Else

            PerMonth = 12
            PerYear -= 1

        End If

        D(0) = PerMonth
        D(1) = PerYear

        Return D

    End Function

    Private Sub qtbInterimFileVersion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbInterimFileVersion.KeyPress

        REM Restrict to 0-9, A-Z

        Dim KeyChar As String = e.KeyChar.ToString.ToUpper

        ' The character is compared after upper-casing, so lower-case letters pass, while any key
        ' other than a letter, a digit or backspace is swallowed. The text keeps its typed case,
        ' and SubmitData upper-cases it.
        If KeyChar < "A" OrElse KeyChar > "Z" Then
            If KeyChar < "0" OrElse KeyChar > "9" Then
                If KeyChar <> vbBack Then
                    e.Handled = True
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Fills the interim district combo with the numbers of the districts the user is allowed,
    ''' without duplicates, and always includes the user's own district.
    ''' </summary>
    Private Sub LoadDistrictDropdown()

        Dim DistNo As String = Nothing
        Dim sbLine As New StringBuilder
        Dim CBOdist As ComboBox
        Dim DistIdx As Integer

        CBOdist = cboDistricts
        CBOdist.Items.Clear()

        For Each NVP As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _DistrictsDictionary
            If IsDistrictAllowed(NVP.Key) Then
                ' Each dictionary value is cast to DISTRICT, so every entry must be a DISTRICT
                ' record.
                With CType(NVP.Value, TELTANORSystem.Databases.PERPAY.DISTRICT)
                    DistNo = .No
                    If Not CBOdist.Items.Contains(DistNo) Then
                        CBOdist.Items.Add(DistNo)
                    End If

                End With
            End If
        Next
        DistIdx = -1
        For I = 0 To CBOdist.Items.Count - 1
            If CType(CBOdist.Items(I), String) = UserDiNo Then
                DistIdx = I
                Exit For
            End If
        Next
        If DistIdx < 0 Then
            DistNo = UserDiNo
            CBOdist.Items.Add(DistNo)
        End If

        ' With more than one entry, 00 is inserted first and selected below, so interim jobs
        ' default to all districts; a single entry is selected as it is.
        If CBOdist.Items.Count > 1 Then
            CBOdist.Items.Insert(0, "00")
        End If

        If CBOdist.Items.Count >= 1 Then
            CBOdist.SelectedIndex = 0
        End If

        CBOdist = Nothing

    End Sub

    ''' <summary>
    ''' Shows the job script viewer; any error opening it is ignored.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            JobScriptForm.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the recent-jobs item each time the File menu opens.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
    ''' <summary>
    ''' Status messages raised by MTransCtl go to the same log and status strip as this form's own
    ''' messages.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub


End Class
