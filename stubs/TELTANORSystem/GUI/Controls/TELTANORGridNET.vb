' Stand-in for the maker's TELTANORGridNET: a DataGridView with cell helpers, a Dirty event, grid output to a file and a file import.
Imports System.IO

Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORGridNET
        Inherits DataGridView

        ' The kinds of column set a grid is laid out with.
        Public Enum GridColumnType
            Standard
            StandardColumns
            Normal
            NormalGrid
            Regular
            RegularColumns
            None
            NA
            Unbound
            Text
            TextBox
            TextColumn
            CashRcd
            ctBase
            WithoutID
            UseColumnIsButton
            UseAll
            TELTANORSmart
            Custom
            BEGINNING_AUDITING_PERIODS
            AllPurpose
            AccountControl
            ANNT
        End Enum

        ' How an imported column is read: as text, or as a number with implied decimals.
        Public Enum ColumnImportType
            Standard = 0
            ucEnforceStringType = Standard
            FieldTypeString = Standard
            cImportString = Standard
            FixedLength = 1
            ucEnforceMoneyType = FixedLength
        End Enum

        Public Event Dirty(Reason As String)

        Public Property FileSaveLocation As String
        Public Property ColumnType As GridColumnType
        Public Property GlobalGLDSYSDistrict As Object
        Public Property AutoTabInReadOnlyCell As Boolean
        Public Property ChangeCellOnRightClick As Boolean
        Public Property GrowingCombo As Boolean
        Public Property SmartCombo As Boolean
        Public Property JustCalculateNoOfPages As Boolean
        Public Property Persistence As Boolean
        Public Property PresetNewAccountClassColumnWithWildCards As Boolean
        Public Property ProcessBackTabKeyPressed As Boolean

#Region "Look"
        Public Property Editable As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = Not value
            End Set
        End Property

        Public Property AllowAddNew As Boolean
            Get
                Return AllowUserToAddRows
            End Get
            Set(value As Boolean)
                AllowUserToAddRows = value
            End Set
        End Property

        ' Tab moves from cell to cell unless False.
        Public Property InterceptTabs As Boolean
            Get
                Return Not StandardTab
            End Get
            Set(value As Boolean)
                StandardTab = Not value
            End Set
        End Property

        Public Property RowHeight As Integer
            Get
                Return RowTemplate.Height
            End Get
            Set(value As Integer)
                RowTemplate.Height = value
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End Get
            Set(value As Boolean)
                DefaultCellStyle.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property

        Public Property GridFont As Font
            Get
                Return If(DefaultCellStyle.Font, Font)
            End Get
            Set(value As Font)
                DefaultCellStyle.Font = value
            End Set
        End Property

        Public Property GridBold As Boolean
            Get
                Return GridFont.Bold
            End Get
            Set(value As Boolean)
                GridFont = New Font(GridFont, If(value, FontStyle.Bold, FontStyle.Regular))
            End Set
        End Property

        Public Property HeaderFont As Font
            Get
                Return If(ColumnHeadersDefaultCellStyle.Font, Font)
            End Get
            Set(value As Font)
                ColumnHeadersDefaultCellStyle.Font = value
            End Set
        End Property

        Public Property HeaderBold As Boolean
            Get
                Return HeaderFont.Bold
            End Get
            Set(value As Boolean)
                HeaderFont = New Font(HeaderFont, If(value, FontStyle.Bold, FontStyle.Regular))
            End Set
        End Property
#End Region

#Region "Cells and rows"
        Public Sub SetCellValue(col As Integer, row As Integer, value As Object)
            Item(col, row).Value = value
        End Sub

        Public Function GetCellValue(col As Integer, row As Integer) As Object
            Return Item(col, row).Value
        End Function

        Public Function GetCurrentColumn() As Integer
            Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
        End Function

        Public Function GetCurrentRow() As Integer
            Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
        End Function

        Public ReadOnly Property RowIndex As Integer
            Get
                Return GetCurrentRow()
            End Get
        End Property

        Public Sub AddRow(Optional count As Integer = 1)
            If count > 0 Then Rows.Add(count)
        End Sub

        Public Sub RemoveRow(row As DataGridViewRow)
            If row IsNot Nothing AndAlso Not row.IsNewRow Then Rows.Remove(row)
        End Sub

        ' Empties the grid (and drops a bound source); the columns stay.
        Public Sub ClearGrid()
            If DataSource IsNot Nothing Then DataSource = Nothing
            Rows.Clear()
        End Sub

        Public Sub GoToRow(row As Integer)
            For Each c As DataGridViewCell In Rows(row).Cells
                If c.Visible Then CurrentCell = c : Exit For
            Next
        End Sub

        Public Sub GotoCell(row As Integer, col As Integer, selectRow As Boolean)
            CurrentCell = Item(col, row)
            If selectRow Then Rows(row).Selected = True
        End Sub

        Public Sub SortByColumn(col As Integer, order As SortOrder)
            Sort(Columns(col), If(order = SortOrder.Descending, System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
        End Sub

        Public Sub ChangeARowsBackColor(row As Integer, color As Color)
            Rows(row).DefaultCellStyle.BackColor = color
        End Sub

        Public Function GetColumnWidths() As Integer()
            Dim w(ColumnCount - 1) As Integer
            For i As Integer = 0 To ColumnCount - 1
                w(i) = Columns(i).Width
            Next
            Return w
        End Function

        ' Writes the visible columns, tab separated with a heading line, to a text file in
        ' FileSaveLocation (or the print output folder).
        Public Sub OutputGrid()
            Dim cols As New List(Of DataGridViewColumn)
            For Each c As DataGridViewColumn In Columns
                If c.Visible Then cols.Add(c)
            Next
            cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Dim sb As New System.Text.StringBuilder()
            sb.AppendLine(String.Join(vbTab, cols.Select(Function(c) c.HeaderText)))
            For Each r As DataGridViewRow In Rows
                If Not r.IsNewRow Then sb.AppendLine(String.Join(vbTab, cols.Select(Function(c) Convert.ToString(r.Cells(c.Index).FormattedValue))))
            Next
            File.WriteAllText(TELTANORNetBase.TELTANORFormPrinter.OutputFile(FileSaveLocation, If(Name = "", "Grid", Name), ".txt"), sb.ToString())
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty Then RaiseEvent Dirty("CellChanged")
        End Sub

        ' Mono never calls OnCurrentCellDirtyStateChanged: a cell the user edits raises Dirty when the edit
        ' changes what it shows (values the program sets are no edit). Mono's drop-down cell commits the
        ' picked item's display text: the cell takes the item's key (ValueMember) instead.
        Private _EditText As String
        Private _Keying As Boolean

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            _EditText = Convert.ToString(Item(e.ColumnIndex, e.RowIndex).FormattedValue)
        End Sub

        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            If _Keying Then Return
            Dim cell As DataGridViewCell = CurrentCell
            If cell IsNot Nothing AndAlso cell.IsInEditMode AndAlso cell.RowIndex = e.RowIndex AndAlso cell.ColumnIndex = e.ColumnIndex Then
                Dim combo As ComboBox = TryCast(EditingControl, ComboBox)
                If combo IsNot Nothing AndAlso combo.ValueMember <> "" AndAlso combo.SelectedIndex >= 0 Then
                    _Keying = True
                    cell.Value = combo.SelectedValue
                    _Keying = False
                End If
                Dim text As String = Convert.ToString(cell.FormattedValue)
                If combo IsNot Nothing AndAlso text = _EditText Then Return
                If text <> _EditText Then
                    _EditText = text
                    RaiseEvent Dirty("CellChanged")
                End If
            End If
            MyBase.OnCellValueChanged(e)
        End Sub

        ' A drop-down cell shows the display text of the item whose key it holds (a fixed-width record's trailing
        ' blanks aside), and its list opens on that item.
        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            Dim cell As DataGridViewComboBoxCell = If(e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0, TryCast(Item(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell), Nothing)
            If e.FormattingApplied OrElse cell Is Nothing OrElse cell.DataSource Is Nothing OrElse cell.ValueMember = "" Then Return
            Dim props As System.ComponentModel.PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(cell.DataSource)
            For Each listItem As Object In ListBindingHelper.GetList(cell.DataSource)
                If Convert.ToString(props(cell.ValueMember).GetValue(listItem)).TrimEnd() = Convert.ToString(e.Value).TrimEnd() Then
                    e.Value = props(If(cell.DisplayMember = "", cell.ValueMember, cell.DisplayMember)).GetValue(listItem)
                    e.FormattingApplied = True
                    Return
                End If
            Next
        End Sub

        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            Dim combo As ComboBox = TryCast(e.Control, ComboBox)
            If combo IsNot Nothing AndAlso combo.DataSource IsNot Nothing Then combo.SelectedIndex = combo.FindStringExact(Convert.ToString(CurrentCell.FormattedValue))
            MyBase.OnEditingControlShowing(e)
        End Sub

        ' The forms call EndEdit inside CellValidating; a grid validates a cell once, not again from there.
        Private _Validating As Boolean

        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            If _Validating Then Return
            _Validating = True
            Try
                MyBase.OnCellValidating(e)
            Finally
                _Validating = False
            End Try
        End Sub

        ' Mono moves the current cell onto an empty grid's new row when the grid's window is made, and takes
        ' that for a row the user added; only a user starts a new row.
        Private _CreatingHandle As Boolean

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            _CreatingHandle = True
            Try
                MyBase.OnHandleCreated(e)
            Finally
                _CreatingHandle = False
            End Try
        End Sub

        Protected Overrides Sub OnUserAddedRow(e As DataGridViewRowEventArgs)
            If _CreatingHandle Then Return
            MyBase.OnUserAddedRow(e)
            RaiseEvent Dirty("RowAdded")
        End Sub

        Protected Overrides Sub OnUserDeletedRow(e As DataGridViewRowEventArgs)
            MyBase.OnUserDeletedRow(e)
            RaiseEvent Dirty("RowDeleted")
        End Sub

        Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
            If ChangeCellOnRightClick AndAlso e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then CurrentCell = Item(e.ColumnIndex, e.RowIndex)
            MyBase.OnCellMouseDown(e)
        End Sub
#End Region

        ' Clears the grid's columns and makes unbound text columns fromIndex to toIndex - 1.
        Public Sub SetUpColumns(fromIndex As Integer, toIndex As Integer)
            Columns.Clear()
            For i As Integer = fromIndex To toIndex - 1
                Columns.Add("Column" & i, "")
            Next
        End Sub

#Region "Import"
        Private _ImportColumns As Integer
        Private _ImportDataTable As DataTable

        ' Per import column (0 to ImportColumns - 1); positions are 1-based.
        Public ImportColumnDataName() As String = {}
        Public ImportColumnHeader() As String = {}
        Public ImportColumnType() As ColumnImportType = {}
        Public ImportColumnRequired() As Boolean = {}
        Public ImportColumnMaxLen() As Integer = {}
        Public ImportColumnFixedLengthPosition() As Integer = {}
        Public ImportColumnFixedLengthSize() As Integer = {}
        Public ImportColumnFixedNumberOfDecimals() As Integer = {}

        Public Property ImportFileLocation As String
        Public Property ImportAllowFixedLengthFile As Boolean
        Public Property ImportAppendData As Boolean = True
        Public Property ImportBypassRowsWithDuplicateData As Boolean
        Public Property ImportFixedLengthFileFilter As String = ""
        Public Property ImportFixedLengthFileFilterCol As Integer = -1
        Public Property ImportMaximumRows As Integer = 10000
        Public Property ImportProcessEveryAcctLine As Boolean
        Public Property ImportRemoveHeader As Boolean = True
        Public Property ImportReturnFixedLengthFileRow As Boolean

        Public Property ImportColumns As Integer
            Get
                Return _ImportColumns
            End Get
            Set(value As Integer)
                _ImportColumns = value
                ReDim Preserve ImportColumnDataName(value - 1), ImportColumnHeader(value - 1), ImportColumnType(value - 1), ImportColumnRequired(value - 1)
                ReDim Preserve ImportColumnMaxLen(value - 1), ImportColumnFixedLengthPosition(value - 1), ImportColumnFixedLengthSize(value - 1), ImportColumnFixedNumberOfDecimals(value - 1)
            End Set
        End Property

        Public ReadOnly Property ImportDataTable As DataTable
            Get
                Return _ImportDataTable
            End Get
        End Property

        Public ReadOnly Property ImportRows As Integer
            Get
                Return If(_ImportDataTable Is Nothing, 0, _ImportDataTable.Rows.Count)
            End Get
        End Property

        Public Function ImportGetCellData(row As Integer, columnName As String) As Object
            Return _ImportDataTable.Rows(row)(columnName)
        End Function

        ' Asks for a file and reads it into ImportDataTable; False when cancelled. A file (not a folder)
        ' named by ImportFileLocation is read without asking.
        Public Function ImportUserData() As Boolean
            If File.Exists(ImportFileLocation) Then
                ImportFile(File.ReadAllLines(ImportFileLocation))
                Return True
            End If
            ' Text on the clipboard is offered first; No picks a file instead.
            If Clipboard.ContainsText() AndAlso MessageBox.Show("Import the data on the clipboard? (No picks a file.)", "Import", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ImportFile(Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.None))
                Return True
            End If
            Using dlg As New OpenFileDialog With {.InitialDirectory = ImportFileLocation, .Filter = "Data files|*.txt;*.csv;*.dat;*.prn|All files|*.*"}
                If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return False
                ImportFile(File.ReadAllLines(dlg.FileName))
            End Using
            Return True
        End Function

        ' A fixed-length file (or clipboard text) is cut by position and size; any other is split at tabs or commas.
        ' FilterRecordColumn keeps each fixed-length line as read.
        Private Sub ImportFile(lines() As String)
            Dim t As New DataTable("Import")
            For i As Integer = 0 To _ImportColumns - 1
                t.Columns.Add(If(String.IsNullOrEmpty(ImportColumnDataName(i)), "Column" & i, ImportColumnDataName(i)), GetType(Object)).Caption = ImportColumnHeader(i)
            Next
            Dim keepLine As Boolean = ImportReturnFixedLengthFileRow AndAlso ImportAllowFixedLengthFile
            If keepLine Then t.Columns.Add("FilterRecordColumn", GetType(String))
            Dim seen As New HashSet(Of String)
            For n As Integer = If(ImportRemoveHeader AndAlso Not ImportAllowFixedLengthFile, 1, 0) To lines.Length - 1
                Dim line As String = lines(n)
                If t.Rows.Count >= ImportMaximumRows Then Exit For
                If line.Trim() = "" OrElse (ImportBypassRowsWithDuplicateData AndAlso Not seen.Add(line)) Then Continue For
                Dim parts() As String = SplitLine(line)
                Dim fc As Integer = ImportFixedLengthFileFilterCol
                If fc >= 0 AndAlso fc < parts.Length AndAlso ImportFixedLengthFileFilter <> "" AndAlso Not parts(fc).StartsWith(ImportFixedLengthFileFilter) Then Continue For
                Dim r As DataRow = t.NewRow()
                Dim complete As Boolean = True
                For i As Integer = 0 To _ImportColumns - 1
                    Dim s As String = If(i < parts.Length, parts(i), "")
                    If ImportColumnRequired(i) AndAlso s = "" Then complete = False
                    r(i) = ImportValue(i, s)
                Next
                If keepLine Then r("FilterRecordColumn") = line
                If complete Then t.Rows.Add(r)
            Next
            _ImportDataTable = t
        End Sub

        Private Function SplitLine(line As String) As String()
            Dim parts(_ImportColumns - 1) As String
            If ImportAllowFixedLengthFile Then
                For i As Integer = 0 To _ImportColumns - 1
                    parts(i) = Mid(line, Math.Max(1, ImportColumnFixedLengthPosition(i)), ImportColumnFixedLengthSize(i)).Trim()
                Next
                Return parts
            End If
            parts = line.Split(If(line.Contains(vbTab), ControlChars.Tab, ","c))
            For i As Integer = 0 To parts.Length - 1
                parts(i) = parts(i).Trim().Trim(""""c)
            Next
            Return parts
        End Function

        ' Numbers without a decimal point get ImportColumnFixedNumberOfDecimals implied decimals.
        Private Function ImportValue(i As Integer, s As String) As Object
            If ImportColumnType(i) = ColumnImportType.FixedLength Then
                Dim d As Decimal
                Dim digits As String = s.Replace("$", "").Replace(",", "").Replace("-", "").Replace("+", "")
                If Not Decimal.TryParse(digits, d) Then Return 0D
                If Not digits.Contains(".") Then d /= CDec(10 ^ ImportColumnFixedNumberOfDecimals(i))
                Return If(s.Contains("-"), -d, d)
            End If
            If ImportColumnMaxLen(i) > 0 AndAlso s.Length > ImportColumnMaxLen(i) Then s = s.Substring(0, ImportColumnMaxLen(i))
            Return s
        End Function
#End Region
    End Class
End Namespace
