' Stand-in for the maker's TELTANORDateTimePicker2: the second-generation date picker, with the same blank-date state.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORDateTimePicker2
        Inherits TELTANORDateTimePicker

        ' Kept for the designers; a DateTimePicker does not paint its BackColor.
        Public Property ChangeBackColorOnFocus As Boolean
    End Class
End Namespace
