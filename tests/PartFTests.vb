Imports SolteZa

Public Class PartFTests

    <Fact>
    Public Sub PersDataSearchesAndSavesTheEmployeesTransactions()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmPERSData = CType(ProgramHost.OpenNode("PERSDATA"), frmPERSData)
                             Application.DoEvents()
                             Console.WriteLine("year=" & frm.qtxtYear.Text & " month=" & frm.qcboMonth.Text & " rows=" & frm.qgRetTrans.Rows.Count & " name=" & frm.qtxtRetireName.Text)
                             Console.WriteLine(String.Join("|", ProgramHost.DialogTexts))
                             Console.WriteLine(String.Join(vbLf, EntryPoint._HRServer.CommandLog))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
