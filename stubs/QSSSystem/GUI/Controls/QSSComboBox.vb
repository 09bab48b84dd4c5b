' Stand-in for the maker's QSSComboBox: the QSS framework's combo box, the same as TELTANORComboBox.
Namespace QSSSystem.GUI.Controls
    Public Class QSSComboBox
        Inherits TELTANORSystem.GUI.Controls.TELTANORComboBox
    End Class
End Namespace
