Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Friend Class frmPERSLoad
    Inherits System.Windows.Forms.Form

    Private WithEvents _MTransCtl As New MTransCtl    'Event not firing, use WithEvents
    Private WithEvents _RetMaster As New RetMaster

    Property MyLinkNode As LinkNode

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Sub New()
        MyBase.New()

        InitializeComponent()
        ' Fill the month combo here so it has items before Load sets its SelectedIndex.
        LoadPERSMonthCombo2(qcboMonth)
    End Sub

    Private Sub frmPERSLoad_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Get the description to use in the header and form menu
    ''' </summary>
    ''' <remarks>
    ''' This is hacked here because all this came from copy/paste.
    ''' I don't know whether this is the right way to do this or not, but it does work.
    ''' The description is normally set in frmHR07Show, but that form is not loaded here.
    ''' </remarks>
    ''' <history>
    ''' 02/03/2014  Created
    ''' </history>
    Private Function Description() As String

        If (MyLinkNode Is Nothing) Then
            Description = _DEFAULTDESC
        Else
            Description = Trim(MyLinkNode.Description)
        End If

    End Function

    Private Sub DataForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only normal-state bounds are saved, so a maximized or minimized size is never stored.
        If WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsPERSLOADFormLocSize)
        End If

        _CloseCancelled = False
    End Sub

    Private Sub DataForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()
        SetupMenuIcons()
        SetupFormLocSize(Me, SettingsPERSLOADFormLocSize, False)

        FormHolding(True)

        SetPrevPeriod()

        CheckPeriods()
        ' Wait here until the period checks report back: all three done, or the period found open
        ' or new. DoEvents keeps messages flowing so those results can arrive; if none of them
        ' ever sets these flags, the loop never ends.
        While Not ((_PeriodChecks = 3) Or _IsOpenPeriod Or _IsNewPeriod)
            Application.DoEvents()
        End While

        SetupFields()

        ' The combo is zero-based while months run 1 to 12, so month 3 selects index 2.
        ' SetPrevPeriod must run first.
        qcboMonth.SelectedIndex = _PrevMonth - 1
        qtxtYear.Text = CStr(_PrevYear)

        _TypeDisp = "PERS"

        GetData()

        Mode = DATA_FORM_MODE.BROWSE_MODE

        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description(), False)

    End Sub

    Private Sub frmPERSLoad_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Any error while building the caption is ignored so painting can go on.
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Activate()
    End Sub

    Property Mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Mode = _MyMode
        End Get
        Set(ByVal value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            _MyMode = value
            SetFormMode()
        End Set
    End Property

End Class
