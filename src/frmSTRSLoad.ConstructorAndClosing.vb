

' Sets up the STRS load form and fills its month combo when constructed, then on closing saves the
' window bounds and detaches the data-object event handlers.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI

Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

    Private WithEvents _MTransCtl As New MTransCtl
    Private WithEvents _RetMaster As New RetMaster
    Private WithEvents _frmSearchSTRSLoadHistory As frmSearchSTRSLoadHistory
    Dim m_Middle As Single = 0
    Dim m_Delta As Single = 0.1
    Public Property MyLinkNode() As LinkNode
    Private _DoingPerCheck As Boolean = False
    Private _PeriodChecks As Integer = 0
    Private _IsExistingPeriod As Boolean = False
    Private _IsOpenPeriod As Boolean = False
    Private _IsNewPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""
    Private _DEFAULTDESC As String = "Load STRS Transactions from Payroll (CARTLDS)"

    Public Sub New()
        InitializeComponent()
        ' The combo is filled after InitializeComponent, which creates qcboMonth.
        LoadSTRSMonthCombo(qcboMonth)
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a normal-state window is saved, so minimized or maximized bounds never overwrite
        ' the stored location and size.
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsSTRSLOADFormLocSize)
        End If
        _CloseCancelled = False
    End Sub

    Private Sub frmSTRSLoad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Detaching stops _MTransCtl and _RetMaster events from reaching the closed form;
        ' NotifyGetRecordsDone is removed for both CheckPeriodResponse and TransCtlDataRcvd.
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        WindowMenu_Add(Me, "", True)
    End Sub

End Class
