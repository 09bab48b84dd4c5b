' Stand-in for the maker's TELTANORMaskedTextBoxColumn: a text column whose entries are fitted to Mask (e.g. "99/99-99/99").
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORMaskedTextBoxColumn
        Inherits DataGridViewTextBoxColumn

        Public Property Mask As String = ""

        Public Sub New()
            CellTemplate = New MaskedCell()
        End Sub

        ' Puts the typed letters and digits into the mask's places (0 9 # L ? & C A a) between its literals.
        Friend Function ApplyMask(text As String) As String
            Dim chars As New Queue(Of Char)(text.Where(Function(c) Char.IsLetterOrDigit(c)))
            Dim sb As New System.Text.StringBuilder()
            For Each m As Char In Mask
                If "09#L?&CAa".IndexOf(m) < 0 Then
                    sb.Append(m)
                ElseIf chars.Count > 0 Then
                    sb.Append(chars.Dequeue())
                Else
                    Exit For
                End If
            Next
            Return sb.ToString()
        End Function

        Private Class MaskedCell
            Inherits DataGridViewTextBoxCell

            Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As System.ComponentModel.TypeConverter, valueTypeConverter As System.ComponentModel.TypeConverter) As Object
                Dim col As TELTANORMaskedTextBoxColumn = TryCast(OwningColumn, TELTANORMaskedTextBoxColumn)
                If col Is Nothing OrElse col.Mask = "" OrElse Convert.ToString(formattedValue).Trim() = "" Then Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
                Return col.ApplyMask(Convert.ToString(formattedValue))
            End Function
        End Class
    End Class
End Namespace
