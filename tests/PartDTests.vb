Imports SolteZa

Public Class PartDTests
    <Fact>
    Public Sub Probe()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             For Each id As String In {"CARTCTL", "CARTACC", "CARTAI", "CARTSUB", "CARTPI", "CARTMR87", "CALSTRSRM"}
                                 Try
                                     ProgramHost.AnswerDialogs()
                                     Dim f As Form = ProgramHost.OpenNode(id)
                                     Application.DoEvents()
                                     Console.WriteLine(id & ": " & f.Text & " | dialogs: " & String.Join(" / ", ProgramHost.DialogTexts))
                                     ProgramHost.DialogTexts.Clear()
                                     f.Close()
                                 Catch ex As Exception
                                     Console.WriteLine(id & " FAILED " & ex.ToString())
                                 End Try
                             Next
                             Console.WriteLine(String.Join(vbLf, EntryPoint._HRServer.CommandLog.Select(Function(c) Left(c, 60))))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
