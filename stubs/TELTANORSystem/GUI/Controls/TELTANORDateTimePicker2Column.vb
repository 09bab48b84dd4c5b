' Stand-in for the maker's TELTANORDateTimePicker2Column: a date column whose cells may be empty.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORDateTimePicker2Column
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            CellTemplate = New TELTANORDateTimePicker2Cell()
        End Sub

        ' Forms pick this column out by its cell type's name.
        Private Class TELTANORDateTimePicker2Cell
            Inherits TELTANORNullableCalendarCell
        End Class
    End Class
End Namespace
