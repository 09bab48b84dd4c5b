' Stand-in for the maker's TELTANORNullableCalendarCell: a date cell that may be empty ("" or a zero date shows blank).
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORNullableCalendarCell
        Inherits DataGridViewTextBoxCell

        Protected Overrides Function GetFormattedValue(value As Object, rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, valueTypeConverter As System.ComponentModel.TypeConverter, formattedValueTypeConverter As System.ComponentModel.TypeConverter, context As DataGridViewDataErrorContexts) As Object
            If TypeOf value Is Date Then
                Dim d As Date = CDate(value)
                If d <= TELTANORDateTimePicker.ZERO_DATE Then Return ""
                Return d.ToString(If(String.IsNullOrEmpty(cellStyle.Format), "MM/dd/yyyy", cellStyle.Format))
            End If
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End Function

        ' Blank text clears the date; text that reads as a date is kept as a Date, or as the date's text where the
        ' cell is bound to a text column (Mono leaves a bound cell's ValueType Object).
        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As System.ComponentModel.TypeConverter, valueTypeConverter As System.ComponentModel.TypeConverter) As Object
            Dim s As String = Convert.ToString(formattedValue).Trim()
            Dim d As Date
            If s = "" Then Return ""
            If Not Date.TryParse(s, d) Then Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
            Dim bound As DataRowView = TryCast(OwningRow.DataBoundItem, DataRowView)
            If bound?.Row.Table.Columns(OwningColumn.DataPropertyName)?.DataType Is GetType(String) Then
                Return d.ToString(If(String.IsNullOrEmpty(cellStyle.Format), "MM/dd/yyyy", cellStyle.Format))
            End If
            Return d.Date
        End Function
    End Class
End Namespace
