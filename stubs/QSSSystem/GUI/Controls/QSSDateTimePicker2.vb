' Stand-in for the maker's QSSDateTimePicker2: the QSS framework's second-generation date picker, the same as TELTANORDateTimePicker2.
Namespace QSSSystem.GUI.Controls
    Public Class QSSDateTimePicker2
        Inherits TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    End Class
End Namespace
