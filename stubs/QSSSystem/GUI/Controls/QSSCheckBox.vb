' Stand-in for the maker's QSSCheckBox: the QSS framework's check box, the same as TELTANORCheckBox.
Namespace QSSSystem.GUI.Controls
    Public Class QSSCheckBox
        Inherits TELTANORSystem.GUI.Controls.TELTANORCheckBox
    End Class
End Namespace
