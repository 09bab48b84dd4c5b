' Stand-in for the maker's QSSGridNET: the QSS framework's grid, the same as TELTANORGridNET, with its own enum names.
Namespace QSSSystem.GUI.Controls
    Public Class QSSGridNET
        Inherits TELTANORSystem.GUI.Controls.TELTANORGridNET

        ' Values as TELTANORGridNET.GridColumnType.Standard.
        Public Shadows Enum GridColumnType
            Normal
            Standard = Normal
            gctDEFAULT = Normal
            GeneralColumn = Normal
        End Enum

        ' Values as TELTANORGridNET.ColumnImportType: text, or a number with implied decimals.
        Public Shadows Enum ColumnImportType
            qColumnImportTypeText = 0
            qColumnImportTypeDecimal = 1
        End Enum

        ' Keeps count columns from first on (adding text columns as needed) and removes the others.
        Public Sub SetUpColumns(first As Integer, count As Integer)
            For i As Integer = ColumnCount - 1 To 0 Step -1
                If i < first OrElse i >= first + count Then Columns.RemoveAt(i)
            Next
            While ColumnCount < count
                Columns.Add("Column" & ColumnCount, "")
            End While
        End Sub
    End Class
End Namespace
