' Stand-in for the maker's TELTANORMoneyTextBoxEditingControl: the amount box as a grid cell's editing control.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORMoneyTextBoxEditingControl
        Inherits TELTANORMoneyTextBoxControl

        Public Sub New()
            TabStop = False
        End Sub
    End Class
End Namespace
