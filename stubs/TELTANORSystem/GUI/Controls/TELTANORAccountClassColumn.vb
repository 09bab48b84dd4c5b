' Stand-in for the maker's TELTANORAccountClassColumn: an account-class column edited in a TELTANORAccountClassEditingControl.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORAccountClassColumn
        Inherits TELTANORTextBoxColumn

        Friend Overrides ReadOnly Property EditingControlType As Type
            Get
                Return GetType(TELTANORAccountClassEditingControl)
            End Get
        End Property
    End Class
End Namespace
