Imports SolteZa

Public Class PartFTests

    <Fact>
    Public Sub PersDataSearchesAndSavesTheEmployeesTransactions()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Console.WriteLine("new cols=" & New frmPERSData().qgRetTrans.Columns.Count)
                             Dim frm As frmPERSData = CType(ProgramHost.OpenNode("PERSDATA"), frmPERSData)
                             Application.DoEvents()
                             Console.WriteLine("mid=" & frm.qcboMonthID.Text & " cols=" & frm.qgRetTrans.Columns.Count & " src=" & (frm.qgRetTrans.DataSource Is Nothing))
                             frm.tsbSearch.PerformClick()
                             Application.DoEvents()
                             Console.WriteLine("got=" & EntryPoint._PERSData.Requested_PERSTrans.Length & " " & EntryPoint._PERSData.Requested_PERSTrans(0).DptSsn)
                             Console.WriteLine("year=" & frm.qtxtYear.Text & " month=" & frm.qcboMonth.Text & " rows=" & frm.qgRetTrans.Rows.Count & " name=" & frm.qtxtRetireName.Text)
                             Console.WriteLine(String.Join("|", ProgramHost.DialogTexts))
                             Console.WriteLine(String.Join(vbLf, EntryPoint._HRServer.CommandLog))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
