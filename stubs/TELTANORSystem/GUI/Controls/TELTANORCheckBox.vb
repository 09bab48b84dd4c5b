' Stand-in for the maker's TELTANORCheckBox: a CheckBox the user can lock.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORCheckBox
        Inherits CheckBox

        ' False stops clicks and the space bar from changing the check.
        Public Property Editable As Boolean
            Get
                Return AutoCheck
            End Get
            Set(value As Boolean)
                AutoCheck = value
            End Set
        End Property
    End Class
End Namespace
