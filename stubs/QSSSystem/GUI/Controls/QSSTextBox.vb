' Stand-in for the maker's QSSTextBox: the QSS framework's text box, the same as TELTANORTextBox.
Namespace QSSSystem.GUI.Controls
    Public Class QSSTextBox
        Inherits TELTANORSystem.GUI.Controls.TELTANORTextBox
    End Class
End Namespace
