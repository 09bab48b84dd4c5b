' Stand-in for the maker's QSSDateTimePicker: the QSS framework's date picker, the same as TELTANORDateTimePicker.
Namespace QSSSystem.GUI.Controls
    Public Class QSSDateTimePicker
        Inherits TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    End Class
End Namespace
