' Drives record navigation, change tracking and the status-bar message panel for an employee form.
' The four Show procedures find the current record's position in EmployeeLoader.EmployeePoolArray,
' pick a target index, and reload the form from that pool entry. Control edits, date changes and
' payroll grid changes set Dirty, and navigation reads Dirty to decide whether to ask before
' moving. AddMessagePanelHandlers must run before the status panel responds to clicks; the context
' menu items then read and clear the message held by _SSManager.
Option Explicit On
Partial Friend Class frmCARTCTL
    Inherits System.Windows.Forms.Form

#Region "User Defined Properties"

#End Region
#Region " Navigation "

    ''' <summary>
    ''' Moves to index 0 of the pool. If the current record is not found (i stays -1) or is already
    ''' at index 0, idx stays -1 and nothing is reloaded.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        ' The menu and toolbar stay disabled for the whole move so no other command can start
        ' until the new record has loaded; every exit path turns them back on.
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        Dim successfill As Boolean = False
        Dim i As Integer = -1
        Dim idx As Integer = -1
        'first ask
        If Me.Dirty Then
            ' When Dirty is set and ConfirmClose returns False, the form stays on the current
            ' record with its unsaved edits intact.
            If Not ConfirmClose("", "Confirm Navigation ") Then
                mnuMain.Enabled = True
                ToolStrip1.Enabled = True
                Exit Sub
            End If
        End If
        ' Reached when nothing was changed or the user confirmed. Dirty is cleared whether or not
        ' a move follows.
        Me.Dirty = False

        '---set idx---
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                ' Array.IndexOf matches with the element's Equals, so the result depends on how
                ' Employee compares a freshly built object to the pooled ones. Any exception
                ' leaves i at -1, which blocks the move.
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If i >= 0 AndAlso Not i = 0 Then
                idx = 0
            End If

            '---now retrieve the record by idx---
            If idx >= 0 Then
                ' Loading the structure into CurrentEmployee comes first; the three loads after it
                ' then refresh the form for that record.
                Me.CurrentEmployee = EDFromEmployeePoolArray(idx)
                GetRetMaster()
                LoadEmpFields()
                GetRecords()
            End If
        End If

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' Steps back one place. For a pool of 5 with the current record at 2, idx becomes 1; at index
    ''' 0 or when not found, nothing happens.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim successfill As Boolean = False

        Dim i As Integer = -1
        Dim idx As Integer = -1
        'first ask
        If Me.Dirty Then
            If Not ConfirmClose("", "Confirm Navigation ") Then
                mnuMain.Enabled = True
                ToolStrip1.Enabled = True
                Exit Sub
            End If
        End If
        Me.Dirty = False

        '---set idx---
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If i >= 0 AndAlso Not i = 0 Then
                idx = i - 1
            End If

            '---now retrieve the record by idx---
            If idx >= 0 Then
                Me.CurrentEmployee = EDFromEmployeePoolArray(idx)
                GetRetMaster()
                LoadEmpFields()
                GetRecords()
            End If
        End If

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' Jumps to the final index. For a pool of 5, any found position from 0 to 3 gives idx 4; at 4
    ''' it is already last and nothing is reloaded.
    ''' </summary>
    Private Sub ShowLastEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim successfill As Boolean = False

        Dim i As Integer = -1
        Dim idx As Integer = -1
        'first ask
        If Me.Dirty Then
            If Not ConfirmClose("", "Confirm Navigation ") Then
                mnuMain.Enabled = True
                ToolStrip1.Enabled = True
                Exit Sub
            End If
        End If
        Me.Dirty = False

        '---set idx---
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' The upper bound also keeps Length - 1 from being used when the current record is not
            ' found.
            If i >= 0 AndAlso i < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                idx = EmployeeLoader.EmployeePoolArray.Length - 1
            End If

            '---now retrieve the record by idx---
            If idx >= 0 Then
                Me.CurrentEmployee = EDFromEmployeePoolArray(idx)
                GetRetMaster()
                LoadEmpFields()
                GetRecords()
            End If
        End If

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' Steps forward one place. For a pool of 5 with the current record at 2, idx becomes 3; at
    ''' index 4 the bound below fails and the form stays put.
    ''' </summary>
    Private Sub ShowNextEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim successfill As Boolean = False

        Dim i As Integer = -1
        Dim idx As Integer = -1
        'first ask
        If Me.Dirty Then
            If Not ConfirmClose("", "Confirm Navigation ") Then
                mnuMain.Enabled = True
                ToolStrip1.Enabled = True
                Exit Sub
            End If
        End If
        Me.Dirty = False

        '---set idx---
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If i >= 0 AndAlso i < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                idx = i + 1
            End If

            '---now retrieve the record by idx---
            If idx >= 0 Then
                Me.CurrentEmployee = EDFromEmployeePoolArray(idx)
                GetRetMaster()
                LoadEmpFields()
                GetRecords()
            End If
        End If

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

#End Region
    ''' <summary>
    ''' Turns a pooled Employee back into the EMP_DATA structure the form works with. There is no
    ''' bounds check; every caller only passes an index it has checked against the pool length.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA

        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    Private Sub qcbOverride_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbOverride.SelectionChangeCommitted
        Dirty = True
    End Sub

    Private Sub qdpMembDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qdpMembDate.ValueChanged,
                               qdpRetireDate.ValueChanged, qdpPaybackEndDate.ValueChanged, qdpPaybackStartDate.ValueChanged, qdpLeaveAbsenceEndDate.ValueChanged,
                               qdpLeaveAbsenceStartDate.ValueChanged
        Dirty = True
    End Sub

    Private Sub qmbControlHoursSTRS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qmbControlHoursSTRS.TextChanged,
                                                                                                             qmbControlHoursPERS.TextChanged, qtbPaybacks.TextChanged,
                                                                                                             qmbAmount.TextChanged
        Dirty = True
    End Sub

    Private Sub qgPayrollCodes_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgPayrollCodes.CellValueChanged
        ' Cell changes made before _IsLoaded is set are ignored, so filling the grid during load
        ' does not count as an edit.
        If _IsLoaded Then
            Dirty = True

            Try
                ' Marks the edited row with "Y" in the changed-flag column. Any failure is
                ' swallowed, so Dirty is still set even if the flag is not written.
                qgPayrollCodes.SetCellValue((_C_COLCHANGEDINDEX), e.RowIndex, ("Y"))
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub qgPayrollCodes_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgPayrollCodes.RowsAdded
        ' Unlike cell edits, added rows are not gated on _IsLoaded.
        Dirty = True
    End Sub

#Region "Footer"

    ''' <summary>
    ''' Each call adds another subscription to the Click and MouseUp events, so this should run only
    ''' once per form. If _SSManager or its panel is not available, the exception is swallowed and
    ''' the panel stays unwired.
    ''' </summary>
    Private Sub AddMessagePanelHandlers()
        Try
            AddHandler _SSManager.MessagePanel.Click, AddressOf MessagePanel_Click
            AddHandler _SSManager.MessagePanel.MouseUp, AddressOf MessagePanel_MouseUp
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MessagePanel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim statusMessage As String = _SSManager.getStatusMessage
            If statusMessage = "" Then
                Exit Sub
            End If

            ' Every ".  " sequence becomes a line break, which also drops its period. For example,
            ' "Saved.  Reload needed." shows as "Saved" on one line and "Reload needed." on the
            ' next.
            MessageBox.Show(Replace(statusMessage, ".  ", vbCrLf), "Status Message (Press Ctrl+C to Copy)", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MessagePanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Only a right-button release opens the menu. It appears at the mouse location,
                ' measured from UpperStatusStrip.
                ContextMenuStrip_MessagePanel.Show(_SSManager.UpperStatusStrip, e.Location)
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ContextMenuStrip_MessagePanel_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_MessagePanel.Opening

        Try
            ' With no manager or an empty message, Clear and Copy are greyed out so they cannot
            ' act on nothing.
            If _SSManager Is Nothing Then
                cmsMessagePanel_Clear.Enabled = False
                cmsMessagePanel_Copy.Enabled = False
                Exit Sub
            End If
            If _SSManager.getStatusMessage = "" Then
                cmsMessagePanel_Clear.Enabled = False
                cmsMessagePanel_Copy.Enabled = False
            Else
                cmsMessagePanel_Clear.Enabled = True
                cmsMessagePanel_Copy.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmsMessagePanel_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsMessagePanel_Clear.Click
        Try

            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.clearStatusMessage()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmsMessagePanel_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsMessagePanel_Copy.Click
        Try

            If _SSManager Is Nothing Then
                Exit Sub
            End If
            'copy status message to clipboard
            Dim statusMessage As String = _SSManager.getStatusMessage
            ' Clipboard.SetText rejects an empty string, so this check also keeps the call below
            ' from throwing.
            If statusMessage = "" Then
                Exit Sub
            End If

            ' The clipboard is emptied first, so afterwards it holds only the status text.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(statusMessage)
        Catch ex As Exception

        End Try
    End Sub
#End Region


    Private Sub Label12_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.SizeChanged
        Try
            With (Label12)
                ' Keeps the gender combo just to the right of the label as the label resizes. For
                ' example, a Left of 10 and a Width of 50 place the combo at 60.
                qcboGender.Left = .Left + .Width
            End With
        Catch ex As Exception

        End Try
    End Sub

End Class
