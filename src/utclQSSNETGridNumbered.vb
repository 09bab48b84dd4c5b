Imports TELTANORSystem.GUI

''' <summary>
''' Designer shell only; it holds no grid or numbering logic.
''' </summary>
Friend Class utclQSSNETGridNumbered

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
