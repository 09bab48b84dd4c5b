' Stand-in for the maker's TELTANORListItem: a combo box entry showing a text and carrying a tag.
Namespace TELTANORSystem.GUI.Controls.SharedClasses
    Public Class TELTANORListItem
        Private ReadOnly _Text As String

        Public Property ListItemTag As Object

        Public Sub New(text As String, tag As Object)
            _Text = text
            ListItemTag = tag
        End Sub

        Public Overrides Function ToString() As String
            Return _Text
        End Function
    End Class
End Namespace
