' Stand-in for the maker's QSSLabel: the QSS framework's label, the same as TELTANORLabel.
Namespace QSSSystem.GUI.Controls
    Public Class QSSLabel
        Inherits TELTANORSystem.GUI.Controls.TELTANORLabel
    End Class
End Namespace
