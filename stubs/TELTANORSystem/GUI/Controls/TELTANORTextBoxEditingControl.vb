' Stand-in for the maker's TELTANORTextBoxEditingControl: the grid's text editing box, with an edit lock and upper-case entry.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORTextBoxEditingControl
        Inherits DataGridViewTextBoxEditingControl

        Public Property Editable As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Property EnforceUpperCase As Boolean
            Get
                Return CharacterCasing = CharacterCasing.Upper
            End Get
            Set(value As Boolean)
                CharacterCasing = If(value, CharacterCasing.Upper, CharacterCasing.Normal)
            End Set
        End Property
    End Class
End Namespace
