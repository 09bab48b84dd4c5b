Imports SolteZa

Public Class PartETests
    <Fact>
    Public Sub Explore()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim sb As New System.Text.StringBuilder
                             For Each id As String In {"RCA002", "COMMENTS", "RCACOMM", "RETMAST", "RETMINFO", "OP49", "QUICKPK", "RATEHIST", "PYHDATE"}
                                 Try
                                     Dim f As Form = ProgramHost.OpenNode(id)
                                     For i As Integer = 1 To 20 : Application.DoEvents() : Next
                                     sb.AppendLine(id & ": " & If(f Is Nothing, "Nothing", f.GetType().Name & " '" & f.Text & "'") & " main='" & EntryPoint._mainForm.GetStatusMessage() & "'")
                                 Catch ex As Exception
                                     sb.AppendLine(id & ": EX " & ex.ToString())
                                 End Try
                             Next
                             sb.AppendLine(String.Join(" | ", ProgramHost.DialogTexts))
                             sb.AppendLine(String.Join(vbLf, EntryPoint._HRServer.CommandLog.Select(Function(c) Left(c, 60))))
                             IO.File.WriteAllText("/tmp/E/explore.txt", sb.ToString())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
