Imports SolteZa

Public Class PartITests

    <Fact>
    Public Sub Smoke()
        Dim report As New List(Of String)
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             For Each id As String In {"RCA340", "RCA610", "RCA620", "RCA630", "RCA640", "RCA650", "RCA660", "RCA670", "RCA680", "RCA681", "RCA710", "RCA720", "RCA730", "RCA740", "RCA810", "RCA820", "RCA825", "RCA900"}
                                 Try
                                     ProgramHost.DialogTexts.Clear()
                                     ProgramHost.AnswerDialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK)
                                     Dim f As Form = ProgramHost.OpenNode(id)
                                     Application.DoEvents()
                                     Dim b As Object = Nothing
                                     For Each n As String In {"tlStrpBttnSubmit", "tsbSubmit"}
                                         Dim fi = f.GetType().GetField("_" & n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.FlattenHierarchy)
                                         If fi Is Nothing Then fi = f.GetType().BaseType.GetField("_" & n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                         If fi IsNot Nothing Then b = fi.GetValue(f)
                                     Next
                                     CType(b, ToolStripButton).PerformClick()
                                     report.Add(id & ": " & f.Text & " | " & String.Join(" / ", ProgramHost.DialogTexts) & " | " & EntryPoint.__LastJobNumber)
                                     f.Close()
                                 Catch ex As Exception
                                     report.Add(id & ": EXC " & ex.ToString().Split(vbLf(0)).Take(6).Aggregate(Function(a, c) a & " " & c))
                                 End Try
                             Next
                             ProgramHost.CloseProgram()
                         End Sub)
        File.WriteAllLines("/tmp/partI/smoke.txt", report)
    End Sub
End Class
