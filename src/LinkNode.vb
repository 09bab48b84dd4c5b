Imports System.Runtime.Serialization

''' <summary>
''' A node of the main tree that opens a screen. MasterFileID names it, SecurityFlag is the user's access
''' to it ("W" change, "R" view, "N" hidden), FormName the screen it opens and OpenKind how.
''' </summary>
<Serializable()>
Public Class LinkNode
    Inherits TreeNode

    Public MasterFileID As String = ""
    Public Description As String = ""
    Public SecurityFlag As String = "R"
    Public FormName As String = ""
    Public OpenKind As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal masterFileID As String, ByVal text As String, ByVal description As String, ByVal formName As String, ByVal openKind As String)
        MyBase.New(text)
        Me.Name = masterFileID
        Me.MasterFileID = masterFileID
        Me.Description = description
        Me.FormName = formName
        Me.OpenKind = openKind
        Me.Tag = "L"
    End Sub

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

    ''' <summary>A node the user's security hides is not shown.</summary>
    Public Shared Function ShouldLinkNodeBeDisplayed(ByVal ln As LinkNode) As Boolean
        Return ln IsNot Nothing AndAlso ln.SecurityFlag <> "N"
    End Function

    Public Overrides Function Clone() As Object
        Dim ln As LinkNode = CType(MyBase.Clone(), LinkNode)
        ln.MasterFileID = MasterFileID
        ln.Description = Description
        ln.SecurityFlag = SecurityFlag
        ln.FormName = FormName
        ln.OpenKind = OpenKind
        Return ln
    End Function

    Protected Overrides Sub Serialize(ByVal si As SerializationInfo, ByVal context As StreamingContext)
        MyBase.Serialize(si, context)
        si.AddValue("MasterFileID", MasterFileID)
        si.AddValue("Description", Description)
        si.AddValue("FormName", FormName)
        si.AddValue("OpenKind", OpenKind)
    End Sub

    Protected Overrides Sub Deserialize(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.Deserialize(info, context)
        MasterFileID = info.GetString("MasterFileID")
        Description = info.GetString("Description")
        FormName = info.GetString("FormName")
        OpenKind = info.GetString("OpenKind")
    End Sub
End Class
