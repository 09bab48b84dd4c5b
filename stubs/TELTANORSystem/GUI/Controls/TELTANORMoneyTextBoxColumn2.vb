' Stand-in for the maker's TELTANORMoneyTextBoxColumn2: a right-aligned amount column edited in a TELTANORMoneyTextBoxEditingControl.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORMoneyTextBoxColumn2
        Inherits TELTANORTextBoxColumn

        Public Sub New()
            DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End Sub

        Friend Overrides ReadOnly Property EditingControlType As Type
            Get
                Return GetType(TELTANORMoneyTextBoxEditingControl)
            End Get
        End Property
    End Class
End Namespace
