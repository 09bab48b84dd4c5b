''' <summary>
''' The shortest host of an RCA report panel whose own form is missing (frmRCA640, 680, 681, 730), in
''' the pattern of frmRCA650: the panel at (40,80), Submit (03/01 on the job socket) showing the job
''' number, View Job Script, Recent Jobs, Clear, Print Screen and Close.
''' </summary>
Public MustInherit Class frmRCAHost
    Inherits System.Windows.Forms.Form

#Region "Class Level Vars"
    ''' <summary>
    ''' holdJobScript is Shared, so every host form uses the same script. View Job Script on any
    ''' host shows the script from the most recent Submit in any of them. Until the first Submit it
    ''' holds two unset entries.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    Private _MyLinkNode As LinkNode
    Private _ReportSelection As String = ""
    Friend WithEvents tlStrpBttnSubmit As New ToolStripButton("Submit")
    Friend WithEvents tlStrpBttnClear As New ToolStripButton("Clear")
    Friend WithEvents tlStrpBttnPrtScreen As New ToolStripButton("Print Screen")
    Friend WithEvents tlStrpBttnClose As New ToolStripButton("Close")
    Friend WithEvents FileToolStripMenuItem As New ToolStripMenuItem("File")
    Friend WithEvents tsmRecentJobs As New ToolStripMenuItem("Recently submitted jobs")
    Friend WithEvents ViewJobScriptToolStripMenuItem As New ToolStripMenuItem("View Job Script")
    Friend tsslStatus As New ToolStripStatusLabel
#End Region

#Region " Class Properties "
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection
        End Get
        Set(ByVal Value As String)
            ' The selection is stored in upper case, so "rca681" becomes "RCA681". frmReport
            ' stores its selection in lower case instead.
            _ReportSelection = Value.ToUpper
        End Set
    End Property

    ''' <summary>The hosted panel (the form's RCAnnn field).</summary>
    Protected MustOverride ReadOnly Property Panel() As UserControl
    ''' <summary>
    ''' Title becomes the window text on Load. It is also the description passed to the job launcher
    ''' and the window menu when no link node is set.
    ''' </summary>
    Protected MustOverride ReadOnly Property Title() As String
    ''' <summary>The panel's Shared Send: builds the request.</summary>
    Protected MustOverride Sub Send(ByRef msg As String)

    ''' <summary>The form's criteria check; a refusal shows its message and nothing is sent.</summary>
    Protected Overridable Function Check() As String
        Return ""
    End Function

    ''' <summary>An SSN box may be empty, but a filled one must hold 9 digits.</summary>
    Protected Shared Function CheckSSNs(ByVal ParamArray boxes() As MaskedTextBox) As String
        ' An empty box passes. "12345" (length 5) fails, and a single failing box refuses the
        ' whole submit.
        If boxes.Any(Function(b) b.Text <> "" AndAlso b.Text.Length <> 9) Then Return "if an ssn is entered, it must have 9 digits"
        Return ""
    End Function

    ''' <summary>The 'To' date may not be earlier than the 'From' date when both are set.</summary>
    Protected Shared Function CheckDates(ByVal dateFrom As Date, ByVal dateTo As Date) As String
        ' A zero date on either side skips the comparison. Equal dates pass because only a
        ' strictly earlier To date refuses.
        If Not isZeroDate(dateFrom) AndAlso Not isZeroDate(dateTo) AndAlso dateTo < dateFrom Then Return "'To' date cannot be earlier than 'From' date."
        Return ""
    End Function
#End Region

    ''' <summary>
    ''' Panel is not touched here. The derived form's field (New ucRCAnnn) is initialized only after
    ''' this base constructor returns, so Panel would still be Nothing at this point.
    ''' </summary>
    Public Sub New()
        Dim tls As New ToolStrip
        tls.Items.AddRange(New ToolStripItem() {tlStrpBttnSubmit, tlStrpBttnClear, tlStrpBttnPrtScreen, tlStrpBttnClose})
        FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {tsmRecentJobs, ViewJobScriptToolStripMenuItem})
        Dim mnu As New MenuStrip
        mnu.Items.Add(FileToolStripMenuItem)
        Dim sts As New StatusStrip
        sts.Items.Add(tsslStatus)
        Controls.AddRange(New Control() {tls, mnu, sts})
        MainMenuStrip = mnu
        StartPosition = FormStartPosition.CenterScreen
    End Sub

#Region "Form Functions"
    Private Sub frmRCAHost_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The panel sits below the menu and tool strips. The form is sized with 100 extra width
        ' and 170 extra height, so a 600x400 panel gives a 700x570 form.
        Panel.Left = 40
        Panel.Top = 80
        Controls.Add(Panel)
        Size = New Size(Panel.Width + 100, Panel.Height + 170)
        Text = Title
        ' GetRequiredFields is looked up by reflection as a non-public instance method of the
        ' panel's type. Every hosted panel must declare one that returns Control(), otherwise the
        ' lookup yields Nothing and Invoke cannot run.
        RequiredFieldsHighlighter.RegisterForm(Me, CType(Panel.GetType().GetMethod("GetRequiredFields", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Panel, Nothing), Control()))
        If SettingsAutoHighlightRequiredFields Then RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        ' Description uses MyLinkNode, so the node must be set before Load for its text to appear
        ' in the window menu.
        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmRCAHost_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Function Description() As String
        ' With no link node, the fixed Title stands in for the node's trimmed description.
        If _MyLinkNode Is Nothing Then Return Title
        Return Trim(_MyLinkNode.Description)
    End Function

    Friend Sub DisplayMsg(ByVal msg As String)
        tsslStatus.Text = msg
    End Sub
#End Region

#Region "Submit"
    Private Sub tlStrpBttnSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>Sends the request through the job launcher and shows the job number; the script is kept for View Job Script.</summary>
    Private Sub Submit()
        Dim strSubmit As String = ""
        ' The form's Check runs first. A non-empty refusal goes to the status strip and no job is
        ' launched.
        Dim refusal As String = Check()
        If refusal <> "" Then
            DisplayMsg(refusal)
            Exit Sub
        End If
        ' Clears an earlier refusal message before the request is built.
        DisplayMsg("")
        ' strSubmit is passed ByRef and comes back holding the request built by the panel's Shared
        ' Send.
        Send(strSubmit)
        DisplayMsg("Sending Request ...")
        Dim launcher As New HRJobLauncher
        launcher.SubmitJob(strSubmit, Description())
        ' A newline is appended to each script line, so joining with "" in View Job Script gives
        ' one line per row.
        holdJobScript = launcher.GetJobScriptLines().Select(Function(l) l & Environment.NewLine).ToArray()
        ' The status text and message box appear only when the launcher reports something. The box
        ' is Critical when the report starts with "Error" and Information otherwise. An empty
        ' report leaves "Sending Request ..." in the status strip.
        If launcher.GetReportMessage() <> "" Then
            DisplayMsg(launcher.GetStatusMessage())
            MsgBox(launcher.GetReportMessage(), If(launcher.GetReportMessage().StartsWith("Error"), MsgBoxStyle.Critical, MsgBoxStyle.Information), "Launch Job")
        End If
        ' After the launch, job completion is checked and the Recent Jobs menu is refreshed so the
        ' new job is reflected.
        EntryPoint.CheckJobComplete()
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub
#End Region

#Region "Tool Bar Functions"
    Private Sub tlStrpBttnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnClear.Click
        ' ClearField is bound late by name on the panel, so each hosted panel needs a ClearField
        ' method that takes no arguments.
        CallByName(Panel, "ClearField", CallType.Method)
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        With EntryPoint.JobScriptForm
            ' The entries are joined with "" because each one already ends in a newline.
            .RichText = Join(holdJobScript, "")
            .Show()
        End With
    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' The menu state is refreshed each time File opens, since jobs may have been submitted
        ' from other forms since Load.
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is rebuilt from the job history before the form is shown.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
#End Region

End Class
