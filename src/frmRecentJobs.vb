''' <summary>Lists the jobs submitted in this session (EntryPoint's job history), newest first.</summary>
Public Class frmRecentJobs

    Public Sub UpdateGrid()
        grdJobs.DataSource = Nothing
        grdJobs.DataSource = EntryPoint._JobHistory.OrderByDescending(Function(j) j.SubmitTime).ToList()
    End Sub
End Class
