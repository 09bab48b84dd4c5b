' Stand-in for the maker's QSSMoneyTextBoxControl: the QSS framework's amount box, the same as TELTANORMoneyTextBoxControl.
Namespace QSSSystem.GUI.Controls
    Public Class QSSMoneyTextBoxControl
        Inherits TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    End Class
End Namespace
