' Stand-in for the maker's TELTANORTextBoxColumn: a text column whose cells are edited in a TELTANORTextBoxEditingControl.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORTextBoxColumn
        Inherits DataGridViewTextBoxColumn

        Public Sub New()
            CellTemplate = New TELTANORTextBoxCell()
        End Sub

        ' The editing control type of this column's cells.
        Friend Overridable ReadOnly Property EditingControlType As Type
            Get
                Return GetType(TELTANORTextBoxEditingControl)
            End Get
        End Property

        Private Class TELTANORTextBoxCell
            Inherits DataGridViewTextBoxCell

            Public Overrides ReadOnly Property EditType As Type
                Get
                    Dim col As TELTANORTextBoxColumn = TryCast(OwningColumn, TELTANORTextBoxColumn)
                    Return If(col Is Nothing, MyBase.EditType, col.EditingControlType)
                End Get
            End Property

            ' Mono's text box cell edits in a text box of its own (this field); it is handed the grid's
            ' control of EditType instead. Where there is no such field nothing changes.
            Private Shared ReadOnly MonoEditor As Reflection.FieldInfo = GetType(DataGridViewTextBoxCell).GetField("editingControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

            Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
                Dim ctl As DataGridViewTextBoxEditingControl = TryCast(DataGridView.EditingControl, DataGridViewTextBoxEditingControl)
                If MonoEditor IsNot Nothing AndAlso ctl IsNot Nothing AndAlso ctl.GetType() Is EditType Then MonoEditor.SetValue(Me, ctl)
                MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            End Sub
        End Class
    End Class
End Namespace
