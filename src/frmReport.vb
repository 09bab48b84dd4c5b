Imports System.Reflection
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The report host, used as the default instance: shows the report panel of the tree node that opened it
''' (ReportSelection, lower case) and submits the panel's request as a batch job on the job socket.
''' </summary>
Public Class frmReport
    Inherits System.Windows.Forms.Form

#Region "Report panels"
    ''' <summary>
    ''' Each field name is the upper-cased selection it serves. ReportSelection finds these fields
    ''' by reflection, so renaming a field breaks its report.
    ''' </summary>
    Friend PCL100 As New ucPCL100
    Friend RAZ010 As New ucRAZ010
    Friend RAZ300 As New ucRAZ300
    Friend RAZ310 As New ucRAZ310
    Friend RCA645 As New ucRCA645
    Friend RCA682 As New ucRCA682
    Friend RCA685 As New ucRCA685
    Friend RCA910 As New ucRCA910
    Friend RTSMAF As New ucRTSMAF
    Friend RUT010 As New ucRUT010
    Friend RUTSUB As New ucRUTSUB
    Friend SMFBMR As New ucSMFBMR
    Friend SMFPMR As New ucSMFPMR
    Friend TSASUB As New ucTSASUB
#End Region

#Region "Class Variables"
    Public MyLinkNode As LinkNode
    Private _ReportSelection As String = ""
    Private _Panel As UserControl
    ''' <summary>
    ''' The script is per form here, unlike the Shared holdJobScript of the RCA hosts, and each
    ''' Submit replaces it.
    ''' </summary>
    Private _JobScript As New List(Of String)
    Friend tsslStatus As New ToolStripStatusLabel
    Friend WithEvents tsbSubmit, tsbClear, tsbPrint, tsbJobScript, tsbClose As ToolStripButton
    Friend WithEvents tsmRecentJobs As ToolStripMenuItem

    ''' <summary>The entries each report needs: selection, control, message.</summary>
    Private Shared ReadOnly _Required(,) As String = {
        {"raz010", "qtxtSaveId", "Save Id is required."},
        {"raz300", "qtxtSaveId", "Save Id is required."}, {"raz300", "qtxtPyYr1", "Payroll/Year is required."}, {"raz300", "qdtPeriodEnd1", "Period End is required."},
        {"raz310", "qtxtSaveId", "Save Id is required."}, {"raz310", "qtxtPyYr1", "Payroll/Year is required."}, {"raz310", "qdtPeriodEnd1", "Period End is required."},
        {"rca645", "qcboSortBy", "You must select the Sort Option."},
        {"rca682", "qtbBatchNo", "Batch # is required."},
        {"rca910", "qtxtYear", "Year is required."},
        {"rtsmaf", "qdtpEffectiveDate", "Effective Date is required."},
        {"rut010", "qtxtServicePeriod", "Service period is required."},
        {"rutsub", "qdtpDateStart", "Reporting Period Start is required."}, {"rutsub", "qdtpDateEnd", "Reporting Period End is required."}, {"rutsub", "qtxtBxYr", "Tax year is required."},
        {"rutsubp", "qdtpDateStart", "Reporting Period Start is required."}, {"rutsubp", "qdtpDateEnd", "Reporting Period End is required."}, {"rutsubp", "qtxtBxYr", "Tax year is required."},
        {"tsasub", "qdtpDateStart", "Period Begin Date is required."}, {"tsasub", "qdtpDateEnd", "Period End Date is required."}}
#End Region

    Public Sub New()
        tsbSubmit = New ToolStripButton("Submit")
        tsbClear = New ToolStripButton("Clear")
        tsbPrint = New ToolStripButton("Print")
        tsmRecentJobs = New ToolStripMenuItem("Recent Jobs")
        tsbJobScript = New ToolStripButton("Job Script")
        tsbClose = New ToolStripButton("Close")
        Dim ts As New ToolStrip
        ts.Items.AddRange(New ToolStripItem() {tsbSubmit, tsbClear, tsbPrint, tsmRecentJobs, tsbJobScript, tsbClose})
        Dim ss As New StatusStrip
        ss.Items.Add(tsslStatus)
        Controls.Add(ts)
        Controls.Add(ss)
        Name = "frmReport"
        ' Sets the initial state of Recent Jobs, which sits directly on the tool strip rather than
        ' under a File menu.
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    ''' <summary>The report shown, in lower case; setting it shows the panel it names ("rutsubp" shows RUTSUB).</summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection
        End Get
        Set(ByVal value As String)
            ' LCase makes "RCA645" into "rca645", the form used by the _Required rows and the
            ' rutsubp test.
            _ReportSelection = LCase(value)
            ' The previous panel is only removed from Controls. Its field keeps the instance, so
            ' its entries are still there when that report is selected again.
            If _Panel IsNot Nothing Then Controls.Remove(_Panel)
            ' "rutsubp" maps to "RUTSUB". Every other selection is simply upper-cased, so "raz300"
            ' becomes "RAZ300".
            Dim field As String = UCase(If(_ReportSelection = "rutsubp", "rutsub", _ReportSelection))
            ' The selection must name one of the panel fields above. GetField returns Nothing for
            ' any other name, and GetValue cannot be called on it.
            _Panel = CType(GetType(frmReport).GetField(field, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me), UserControl)
            ' This runs on every selection, so RUTSUB's file option is hidden for "rutsubp" and
            ' shown again for "rutsub" or any other selection.
            RUTSUB.qcmbFileOption.Visible = _ReportSelection <> "rutsubp"
            _Panel.Location = New Point(40, 50)
            Controls.Add(_Panel)
            ' A 500x300 panel at (40,50) has Right 540 and Bottom 350, which gives a client area
            ' of 580x390.
            ClientSize = New Size(_Panel.Right + 40, _Panel.Bottom + 40)
            ' MyLinkNode must be set before ReportSelection for the node's description to become
            ' the caption. Without it, the caption is the upper-cased selection.
            Text = If(MyLinkNode Is Nothing, UCase(_ReportSelection), MyLinkNode.Description)
        End Set
    End Property

    Friend Sub DisplayStatus(ByVal message As String)
        tsslStatus.Text = message
    End Sub

    ''' <summary>
    ''' Checks the report's required entries, builds its request (the panel's Send) and sends it as job
    ''' 03/01 (HRJobLauncher); the replies give the job number and script, and the job goes into the job history.
    ''' </summary>
    Private Sub Submit()
        ' Only the current report's rows are checked, and the first missing entry stops the
        ' submit.
        For i As Integer = 0 To _Required.GetUpperBound(0)
            If _Required(i, 0) <> _ReportSelection Then Continue For
            ' Find searches nested controls, and (0) takes the first match. The named control must
            ' exist somewhere in the panel.
            Dim ctl As Control = _Panel.Controls.Find(_Required(i, 1), True)(0)
            ' A date picker counts as empty when DateOnScreen equals ZERO_DATE. Any other control
            ' counts as empty when its trimmed Text is "".
            If If(TypeOf ctl Is TELTANORSystem.GUI.Controls.TELTANORDateTimePicker, CType(ctl, TELTANORSystem.GUI.Controls.TELTANORDateTimePicker).DateOnScreen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE, Trim(ctl.Text) = "") Then
                DisplayStatus(_Required(i, 2))
                ctl.Focus()
                Exit Sub
            End If
        Next
        ' Send is Shared and is invoked with no target. Its ByRef argument is written back into
        ' args(0), so the request is read from the array after the call.
        Dim args() As Object = {""}
        _Panel.GetType().GetMethod("Send").Invoke(Nothing, args)
        Dim msg As String = CStr(args(0))

        ' Keeps the first 30 characters of the request. Left returns the whole string when it is
        ' shorter than that.
        EntryPoint.__LastStreamFile = Strings.Left(msg, 30)
        DisplayStatus("Sending Request ...")
        Dim launcher As New HRJobLauncher
        ' The caption set by ReportSelection is what the job is submitted under.
        launcher.SubmitJob(msg, Text)
        ' A newline is added to each line, so String.Concat in tsbJobScript_Click shows one line
        ' per row.
        _JobScript = launcher.GetJobScriptLines().Select(Function(l) l & Environment.NewLine).ToList()
        Dim report As String = launcher.GetReportMessage()
        ' On "Job launched: " the status shows "Last Job " plus EntryPoint.__LastJobNumber. Any
        ' other report, including "", is shown as it stands.
        DisplayStatus(If(report.StartsWith("Job launched: "), "Last Job " & EntryPoint.__LastJobNumber, report))
        ' Message boxes appear only for "Error" (Critical) or "Job launched: " (Information).
        ' Other reports appear only in the status strip.
        If report.StartsWith("Error") Then
            MsgBox(report, MsgBoxStyle.Critical, "Launch Job")
        ElseIf report.StartsWith("Job launched: ") Then
            MsgBox(report, MsgBoxStyle.Information, "Launch Job")
        End If
        ' Checks job completion and refreshes the Recent Jobs menu so the new job is reflected.
        EntryPoint.CheckJobComplete()
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

#Region "Tool bar"
    Private Sub tsbSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSubmit.Click
        Submit()
    End Sub

    Private Sub tsbClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClear.Click
        ' ClearField is bound late by name on whichever panel is currently shown.
        CallByName(_Panel, "ClearField", CallType.Method)
    End Sub

    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private Sub tsbJobScript_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbJobScript.Click
        EntryPoint.JobScriptForm.RichText = String.Concat(_JobScript)
        EntryPoint.JobScriptForm.Show()
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClose.Click
        Close()
    End Sub

    Private Sub frmReport_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Registered on Shown rather than Load, because by then ReportSelection has set the
        ' caption used as the menu entry.
        WindowMenu_Add(Me, Text)
    End Sub

    Private Sub frmReport_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub
#End Region

End Class
