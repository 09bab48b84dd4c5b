Imports System.Reflection
Imports SolteZa

Public Class PartCTests

    ''' <summary>Starts the program (in this user folder when given) and opens the editor from the Employees menu.</summary>
    Private Shared Function OpenEditor(Optional ByVal userFolder As String = Nothing) As dlgEmployeeListEditor
        ProgramHost.StartProgram(userFolder)
        EntryPoint._mainForm.mnuEmployeeLists.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of dlgEmployeeListEditor)().Single()
    End Function

    Private Shared Function Node(ByVal f As dlgEmployeeListEditor, ByVal text As String) As TreeNode
        Return f.treeEmp.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) {c}.Concat(c.Nodes.Cast(Of TreeNode)())).First(Function(n) n.Text = text)
    End Function

    <Fact>
    Public Sub EditorShowsTheServersListsLegacyReadOnly()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             Dim root As TreeNode = f.treeEmp.Nodes(0)
                             Assert.Equal("Unassigned", root.Text)
                             Assert.Equal({"STAFF 2025( Readonly)", "RETIREMENT REVIEW"}, root.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
