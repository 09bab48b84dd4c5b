Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.RETSYS

''' <summary>
''' A read-only list of an employee's previous retirement-master names (the D_RET_MASTER records
''' other than the active one) in one district, from RetMaster.
''' </summary>
Public Class frmPrevNames
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled in the constructor from a DataTable built in frmPrevNames_Load, so it shows only rows
    ''' and columns made there.
    ''' </summary>
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    ''' <summary>
    ''' Its NotifyGetRecordsDone event clears _IsSearching, which ends the wait loop in
    ''' frmPrevNames_Load.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster
    Private _Mode As DATA_FORM_MODE
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _District As String
    ''' <summary>
    ''' True only while a RetMaster lookup is outstanding: set just before GetRecords and cleared by
    ''' _RetMaster_NotifyGetRecordsDone.
    ''' </summary>
    Private _IsSearching As Boolean

    Public Sub New(ByVal formMode As DATA_FORM_MODE, ByVal CurrEmp As Employee.EMP_DATA, ByVal district As String)
        _Mode = formMode
        _CurrentEmployee = CurrEmp
        _District = district
        ' The grid is built in code, read-only and without the new-row line, and docked to fill
        ' the form.
        grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        grdMain.Dock = DockStyle.Fill
        grdMain.ReadOnly = True
        grdMain.AllowUserToAddRows = False
        Me.Controls.Add(grdMain)
        Me.Size = New Size(480, 300)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Previous Names - District " & district
    End Sub

    Private Sub frmPrevNames_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim dt As New DataTable
        ' Column order here must match the value order passed to dt.Rows.Add below.
        For Each col As String In {"Last Name", "First Name", "MI", "Status", "Audit Date"}
            dt.Columns.Add(col)
        Next
        Dim parms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        parms.SSN = _CurrentEmployee.SSN
        parms.District = _District
        parms.Status = ""
        _RetMaster.SearchParms = parms
        ' Set before GetRecords, so a completion raised during the call is not overwritten
        ' afterwards.
        _IsSearching = True
        _RetMaster.GetRecords(EntryPoint._MySocketProxy)
        ' Pumps form messages until the records-done notification clears the flag, so the grid is
        ' filled only after the lookup returns.
        While _IsSearching
            Application.DoEvents()
        End While
        ' Each returned string is parsed into a D_RET_MASTER using the proxy's server data type.
        For Each s As String In _RetMaster.Requested_RetMaster
            Dim rec As New D_RET_MASTER(Nothing)
            rec = rec.FromString(s, EntryPoint._MySocketProxy.ServerDataType)
            ' The status is trimmed and uppercased, so "a" and "A " are both skipped as the active
            ' record.
            If UCase(Trim(rec.DrmStatus)) <> "A" Then
                ' A zero audit date is shown as a blank cell instead of a date.
                dt.Rows.Add(Trim(rec.DrmLastName), Trim(rec.DrmFirstName), Trim(rec.DrmMidInit), rec.DrmStatus, If(isZeroDate(rec.DrmAuditDate), "", rec.DrmAuditDate.ToShortDateString))
            End If
        Next
        grdMain.DataSource = dt
    End Sub

    Private Sub _RetMaster_NotifyGetRecordsDone() Handles _RetMaster.NotifyGetRecordsDone
        _IsSearching = False
    End Sub
End Class
