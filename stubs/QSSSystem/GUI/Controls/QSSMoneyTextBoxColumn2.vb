' Stand-in for the maker's QSSMoneyTextBoxColumn2: the QSS amount column, edited in a QSSMoneyTextBoxEditingControl.
Namespace QSSSystem.GUI.Controls
    Public Class QSSMoneyTextBoxColumn2
        Inherits TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxColumn2

        Friend Overrides ReadOnly Property EditingControlType As Type
            Get
                Return GetType(QSSMoneyTextBoxEditingControl)
            End Get
        End Property
    End Class
End Namespace
