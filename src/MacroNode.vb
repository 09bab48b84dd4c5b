Imports System.Runtime.Serialization

''' <summary>A tree node that groups other link nodes (their MasterFileIDs in Links); its Tag holds "M".</summary>
<Serializable()>
Public Class MacroNode
    Inherits LinkNode

    Public Links As New List(Of String)

    Public Sub New(ByVal text As String)
        MyBase.New("", text, text, "", "")
        Me.Tag = "M"
    End Sub

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

    ''' <summary>Shows the linked nodes the user may see as this node's children.</summary>
    Public Sub ShowLinks()
        Nodes.Clear()
        For Each id As String In Links
            Dim ln As LinkNode = EntryPoint._mainForm.LinkNodes.FirstOrDefault(Function(n) n.MasterFileID = id)
            If LinkNode.ShouldLinkNodeBeDisplayed(ln) Then Nodes.Add(CType(ln.Clone(), TreeNode))
        Next
    End Sub
End Class
