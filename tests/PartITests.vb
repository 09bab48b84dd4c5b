Imports System.Reflection
Imports SolteZa

''' <summary>Part I: the RCA report requests, each opened from its tree node and submitted to the stand-in.</summary>
Public Class PartITests

#Region "Helpers"
    ''' <summary>Starts the program, opens the node and runs body on its form.</summary>
    Private Shared Sub WithReport(Of T As Form)(ByVal id As String, ByVal body As Action(Of T))
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Try
                                 body(CType(ProgramHost.OpenNode(id), T))
                             Finally
                                 ProgramHost.CloseProgram()
                             End Try
                         End Sub)
    End Sub

    Private Shared Sub Click(ByVal frm As Form, ByVal item As String)
        CType(frm.GetType().GetProperty(item, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(frm), ToolStripItem).PerformClick()
    End Sub

    Private Shared Function Jobs() As List(Of String)
        Return EntryPoint._HRServer.Table("JOBLOG")
    End Function

    ''' <summary>
    ''' Submits; the job number comes back in the launch message, the request is in the job log, the
    ''' script shows in the viewer and Recent Jobs lists the job.
    ''' </summary>
    Private Shared Sub AssertSubmitted(ByVal frm As Form, ByVal stream As String, ByVal ParamArray inRequest() As String)
        Dim is340 As Boolean = TypeOf frm Is frmRCA340
        ProgramHost.AnswerDialogs(DialogResult.OK)
        Click(frm, If(is340, "tsbSubmit", "tlStrpBttnSubmit"))
        Dim job As String = Jobs().Last()
        Dim jobNo As String = Trim(Left(job, 10))
        Assert.Contains("Job launched: " & jobNo, ProgramHost.DialogTexts)
        Assert.Equal(stream, Mid(job, 25, 8))
        For Each s As String In inRequest
            Assert.Contains(s, Mid(job, 33))
        Next
        Click(frm, If(is340, "tsmViewJob", "ViewJobScriptToolStripMenuItem"))
        Assert.Contains("!JOB " & stream & "," & jobNo, EntryPoint.JobScriptForm.RichText)
        Click(frm, "tsmRecentJobs")
        Dim grid As DataGridView = Application.OpenForms.OfType(Of frmRecentJobs)().Single().Controls.OfType(Of DataGridView)().Single()
        Assert.Equal(jobNo, CType(grid.DataSource, IList(Of EntryPoint.JobHistoryEntry))(0).JobNumber)
    End Sub

    ''' <summary>Submit is refused with the form's message in its status strip, and nothing is sent.</summary>
    Private Shared Sub AssertRefused(ByVal frm As Form, ByVal message As String)
        Dim n As Integer = Jobs().Count
        Click(frm, "tlStrpBttnSubmit")
        Assert.Equal(n, Jobs().Count)
        Assert.Contains(message, String.Join("|", frm.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).Select(Function(i) i.Text)))
    End Sub
#End Region

    <Fact>
    Public Sub RCA610_CommentListGoesThroughTheJobLauncher()
        WithReport(Of frmEmployeeCommentList_RCA610)("RCA610", Sub(f)
                                                                    f.RCA610.mskSSN1.Text = "12345"
                                                                    AssertRefused(f, "must have 9 digits")
                                                                    f.RCA610.mskSSN1.Text = "123456789"
                                                                    AssertSubmitted(f, "RCA610ST", "123456789")
                                                                End Sub)
    End Sub

    <Fact>
    Public Sub RCA620_ControlListRefusesToBeforeFrom()
        WithReport(Of frmEmployeeControlList_RCA620)("RCA620", Sub(f)
                                                                   f.RCA620.qdpRetFrom.DateOnScreen = #3/1/2026#
                                                                   f.RCA620.qdpRetTo.DateOnScreen = #2/1/2026#
                                                                   AssertRefused(f, "'To' date cannot be earlier")
                                                                   f.RCA620.qdpRetTo.DateOnScreen = #4/1/2026#
                                                                   AssertSubmitted(f, "RCA620ST", "03012026")
                                                               End Sub)
    End Sub
End Class
