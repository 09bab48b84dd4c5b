''' <summary>
''' Shows the employee list editor's import of employee IDs: how many were asked for and brought in,
''' and the invalid, inaccessible and duplicate IDs it left out.
''' </summary>
Public Class dlgImportErrors
    Inherits Form

    Friend lblTotals As New Label With {.Dock = DockStyle.Top, .Height = 40}
    Friend lstErrors As New ListBox With {.Dock = DockStyle.Fill}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        Text = "Employee Import"
        ClientSize = New Size(420, 300)
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        Controls.AddRange(New Control() {lstErrors, lblTotals, OK_Button})
    End Sub

    Public Sub DisplayData(ByVal owner As IWin32Window, ByVal status As dlgEmployeeListEditor.GridImportStatus)
        lblTotals.Text = String.Format("Requested: {0}   Imported: {1}" & vbCrLf & "Invalid: {2}   Inaccessible: {3}   Duplicate: {4}",
                                       status.TotalRequested, status.TotalImported, status.InvalidDiSSNCount, status.InAccessibleCount, status.DuplicateCount)
        lstErrors.Items.Clear()
        AddRows("Invalid", status.InvalidDiSSNDataTable)
        AddRows("Inaccessible", status.InAccessibleDataTable)
        AddRows("Duplicate", status.DuplicateDataTable)
        ShowDialog(owner)
    End Sub

    ''' <summary>One line a row: district and ID as imported, or the name of a duplicate (its SSN stays hidden).</summary>
    Private Sub AddRows(ByVal reason As String, ByVal dt As DataTable)
        If dt Is Nothing Then Return
        For Each r As DataRow In dt.Rows
            lstErrors.Items.Add(reason & ": " & CStr(r("Dist")) & " " & CStr(If(dt.Columns.Contains("Name"), r("Name"), r("ID"))))
        Next
    End Sub
End Class
