' Stand-in for the maker's QSSMoneyTextBoxEditingControl: the QSS amount box as a grid cell's editing control.
' It derives from QSSMoneyTextBoxControl, since frmSTRSImport casts one to the other.
Namespace QSSSystem.GUI.Controls
    Public Class QSSMoneyTextBoxEditingControl
        Inherits QSSMoneyTextBoxControl

        Public Sub New()
            TabStop = False
        End Sub
    End Class
End Namespace
