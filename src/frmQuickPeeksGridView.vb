''' <summary>
''' Shows a quick-peek result set in a read-only grid. For each quick peek it remembers the window's
''' position and size, and the order and width of every visible column. The constructor stores the
''' quick peek and its optional sub-keys, then restores any saved window rectangle. The grid stays
''' empty until DisplayQPDetail builds columns from the descriptors, loads rows from the detail's
''' two-dimensional string array, applies saved order and widths, and auto-sizes the remaining
''' columns. All settings sit in three shared dictionaries under one key: the trimmed quick-peek ID
''' followed by any sub-keys joined with dots. On closing, the form writes its rectangle, widths and
''' order back as pipe-separated lists, in the format the reading methods parse on the next open.
''' </summary>
Public Class frmQuickPeeksGridView
    Private _CurrentQPDetail As QuickPeekManager.QUICKPEEK_DETAIL
    ''' <summary>
    ''' Its ID is the base of every settings key, and it decides whether DisplayQPDetail applies the
    ''' audit sort.
    ''' </summary>
    Private _CurrentQP As QuickPeekManager.QUICK_PEEK
    ''' <summary>
    ''' This is Nothing when the two-argument constructor is used, and the key is then the trimmed
    ''' ID alone. Otherwise each element is appended after a dot, so ID "X" with sub-keys "a" and
    ''' "b" gives the key "X.a.b".
    ''' </summary>
    Private _QPSubKeys() As String 'Will assist in building the Order dictionary entry key


    Public Sub New(ByVal theQP As QuickPeekManager.QUICK_PEEK, ByVal theQPDetail As QuickPeekManager.QUICKPEEK_DETAIL, ByVal theQPSubKeys() As String)
        'This call is required by the designer
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        Me._CurrentQPDetail = theQPDetail
        Me._CurrentQP = theQP


        Me._QPSubKeys = theQPSubKeys

        Dim pDesiredDimensions As Drawing.Rectangle
        ' The saved rectangle is looked up with a key built from _QPSubKeys, so this call must
        ' come after that field is assigned.
        pDesiredDimensions = Me.GetFormDimension(Me._CurrentQP)
        ' GetFormDimension returns X = -1 when nothing usable is saved, so a negative left edge
        ' keeps the designer's position and size.
        If pDesiredDimensions.Left >= 0 Then
            Me.Location = New Drawing.Point(pDesiredDimensions.X, pDesiredDimensions.Y)
            Me.Width = pDesiredDimensions.Width
            Me.Height = pDesiredDimensions.Height
        End If
    End Sub
    Public Sub New(ByVal theQP As QuickPeekManager.QUICK_PEEK, ByVal theQPDetail As QuickPeekManager.QUICKPEEK_DETAIL)
        ' Chains with no sub-keys, so all four saved settings are keyed on the quick-peek ID
        ' alone.
        Me.New(theQP, theQPDetail, Nothing)
    End Sub
    Private Sub frmQuickPeeksGridView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' All three saves read the grid's current state, so columns the user dragged or resized
        ' are remembered in their final on-screen order and width.
        Me.UpdateDimensionsDictionary()
        Me.UpdateColumnWidthDictionary()
        Me.UpdateColumnOrderDictionary()
    End Sub
    Private Sub frmQuickPeeksGridView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.SetUpIcons()
    End Sub
    Private Sub SetUpIcons()
        Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        ' Each call pairs a menu item with its toolbar button and an icon name; the click handlers
        ' at the end of the class give each pair the same action.
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(Me.tsmGridOutput, Me.tsbGridOutput, "icoTABLE24", Nothing)
        SetupMenuAndButton(Me.tsmPrintScreen, Me.tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
    End Sub
    ''' <summary>
    ''' Creates one grid column for each descriptor whose hide flag is not Y in any case, in
    ''' descriptor order, then copies the matching cells of every source row. Grid column k is
    ''' therefore the k-th visible descriptor, which is also the position used in the saved
    ''' display-index and width arrays.
    ''' </summary>
    Public Sub DisplayQPDetail(ByVal theQPDetail As QuickPeekManager.QUICKPEEK_DETAIL)
        Dim pCurrentColDescriptor As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR
        Dim pColumnDescriptors As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR()
        Dim pColumnDisplayIndices() As Integer
        Dim pColumnWidths() As Integer
        Dim SourceRowData(,) As String
        Dim pCellValue As String
        Dim pRowIndex, pColIndex As Integer
        Dim pNewColIndex As Integer
        Dim pDesiredWidth As Integer
        Dim pSequenceColIndex As Integer
        Dim LastSourceColIndex, LastSourceRowIndex As Integer
        pColumnDescriptors = theQPDetail.ColumnDescriptors
        ' Each lookup returns Nothing when no usable setting exists; otherwise it holds one entry
        ' per visible column, in grid-column order.
        pColumnDisplayIndices = Me.getDisplayIndicesForColumns(Me._CurrentQP, pColumnDescriptors)
        pColumnWidths = Me.getWidthsForColumns(Me._CurrentQP, pColumnDescriptors)
        SourceRowData = theQPDetail.TwoDArrayOfRecords

        With Me.grdQuickPeek
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            'Be sure to assign the rowcolcount before we start
            'adding rows or columns
            'The following instruction is needed if we have to revert
            'from a DataSource or DataView source to a manual loaded
            .Rows.Clear()

            ' This count must equal the number of visible descriptors walked below, because
            ' columns are addressed by pNewColIndex with no bounds check.
            .ColumnCount = Me.getNumberOfColumnsToShow(pColumnDescriptors)
            ' One grid row per element in the first dimension of the source array; the second
            ' dimension is indexed like the descriptor array, hidden columns included.
            .RowCount = UBound(theQPDetail.TwoDArrayOfRecords, 1) + 1

            'Associate column header tags with the column descriptors,
            'as it makes manual assignment of column header tags
            pNewColIndex = 0
            ' Stays 0 when no visible descriptor has SequenceFlag Y, so the audit sort then uses
            ' the first grid column.
            pSequenceColIndex = 0
            For Each pCurrentColDescriptor In pColumnDescriptors
                If UCase(pCurrentColDescriptor.ColumnHideFlag) <> "Y" Then
                    .Columns(pNewColIndex).HeaderText = Trim(pCurrentColDescriptor.ColumnHeader)
                    .Columns(pNewColIndex).ReadOnly = True
                    If pCurrentColDescriptor.SequenceFlag = "Y" Then
                        pSequenceColIndex = pNewColIndex
                    End If

                    If Not pColumnWidths Is Nothing Then
                        ' A saved width of -1 marks a missing or non-numeric stored value; such a
                        ' column starts at its header's width and is widened from the data below.
                        If pColumnWidths(pNewColIndex) >= 0 Then
                            .Columns(pNewColIndex).Width = pColumnWidths(pNewColIndex)
                        Else
                            .Columns(pNewColIndex).Width = GetDesiredWidthForEntry(Trim(pCurrentColDescriptor.ColumnHeader))
                        End If
                    Else
                        .Columns(pNewColIndex).Width = GetDesiredWidthForEntry(Trim(pCurrentColDescriptor.ColumnHeader))
                    End If
                    .Columns(pNewColIndex).DefaultCellStyle.Alignment = Me.getColumnAlignmentFromString(pCurrentColDescriptor.ColumnJustification)
                    ' Display indices are applied only when every visible column was found in the
                    ' saved order list; otherwise the grid keeps descriptor order.
                    If Not pColumnDisplayIndices Is Nothing Then
                        .Columns(pNewColIndex).DisplayIndex = pColumnDisplayIndices(pNewColIndex)
                    End If
                    ' UpdateColumnOrderDictionary reads this Tag on close to recover each column's
                    ' formal identifier.
                    .Columns(pNewColIndex).Tag = pCurrentColDescriptor
                    pNewColIndex = pNewColIndex + 1
                End If
            Next
            'Load the data array into the grid
            pNewColIndex = 0
            ' The source column loop runs over every descriptor, hidden ones included, while
            ' pNewColIndex advances only for visible ones, so hidden data is skipped without
            ' shifting the grid columns.
            LastSourceColIndex = UBound(pColumnDescriptors)
            LastSourceRowIndex = UBound(SourceRowData, 1)
            pCellValue = Nothing
            pRowIndex = 0
            For pRowIndex = 0 To LastSourceRowIndex
                pColIndex = 0
                For pColIndex = 0 To LastSourceColIndex
                    If UCase(pColumnDescriptors(pColIndex).ColumnHideFlag) <> "Y" Then
                        ' Type D cells hold eight-digit year-month-day text and are shown as short
                        ' dates in the current culture; text that does not parse leaves the cell
                        ' empty.
                        If pColumnDescriptors(pColIndex).ColumnDataType = "D" Then
                            'Be sure to handle the date type correctly
                            pCellValue = GetDateStringFromCCYYMMDD(SourceRowData(pRowIndex, pColIndex))
                            If pCellValue Is Nothing = False Then pCellValue = Trim(pCellValue)
                            .Item(pNewColIndex, pRowIndex).Value = pCellValue
                        Else
                            'Extract the value to be loaded, based on the column type
                            pCellValue = SourceRowData(pRowIndex, pColIndex)
                            If pCellValue Is Nothing = False Then pCellValue = Trim(pCellValue)
                            .Item(pNewColIndex, pRowIndex).Value = pCellValue
                        End If

                        'we need to come up with an appropriate means of auto-sizing the
                        'width of the column if there is no column width specified
                        'We will do this by first loading the width with the ColumnHeader
                        'and then testing the widest data element in the column - if this
                        'is wider than the heading, we will will enlarge the column accordingly.

                        'Have to first determine if the column needs autosizing
                        'then from there we will need a wrapper on getting a desired width for the column
                        'in pixels for a given element of text.
                        pDesiredWidth = 0
                        ' Widening from the data happens when no widths were saved, when the saved
                        ' array is too short to reach this column, or when this column's saved
                        ' width is -1; a valid saved width is left as it is. Widths only grow: if
                        ' the header needs 60 px and a cell needs 95 px, the column becomes 95 px,
                        ' and a later 70 px cell leaves it at 95 px.
                        If Not pColumnWidths Is Nothing Then
                            If pColumnWidths.Length > pNewColIndex Then
                                If pColumnWidths(pNewColIndex) < 0 Then
                                    pDesiredWidth = GetDesiredWidthForEntry(pCellValue)
                                    ' The row-0 branch and the later-rows branch perform the same
                                    ' comparison and both only enlarge the column.
                                    If pRowIndex = 0 Then
                                        If pDesiredWidth > .Columns(pNewColIndex).Width Then
                                            .Columns(pNewColIndex).Width = pDesiredWidth
                                        End If
                                    Else
                                        If .Columns(pNewColIndex).Width < pDesiredWidth Then
                                            .Columns(pNewColIndex).Width = pDesiredWidth
                                        End If
                                    End If
                                End If
                            Else
                                pDesiredWidth = GetDesiredWidthForEntry(pCellValue)
                                If pRowIndex = 0 Then
                                    If pDesiredWidth > .Columns(pNewColIndex).Width Then
                                        .Columns(pNewColIndex).Width = pDesiredWidth
                                    End If
                                Else
                                    If .Columns(pNewColIndex).Width < pDesiredWidth Then
                                        .Columns(pNewColIndex).Width = pDesiredWidth
                                    End If
                                End If
                            End If
                        Else
                            pDesiredWidth = GetDesiredWidthForEntry(pCellValue)
                            If pRowIndex = 0 Then
                                If pDesiredWidth > .Columns(pNewColIndex).Width Then
                                    .Columns(pNewColIndex).Width = pDesiredWidth
                                End If
                            Else
                                If .Columns(pNewColIndex).Width < pDesiredWidth Then
                                    .Columns(pNewColIndex).Width = pDesiredWidth
                                End If
                            End If
                        End If
                        pNewColIndex = pNewColIndex + 1
                    End If
                Next
                ' Resets the grid column counter so the next source row fills from grid column 0
                ' again.
                pNewColIndex = 0
            Next

            'Sort order of grid is very important to audit reporting
            If Me._CurrentQP.ID.Contains("_AuditDetail") Then
                ' Quick peeks whose ID contains _AuditDetail are sorted descending on the sequence
                ' column, putting the highest sequence value first.
                .Sort(.Columns(pSequenceColIndex), System.ComponentModel.ListSortDirection.Descending)
            End If
        End With

    End Sub
    'The incoming array will contain formal descriptors for each column; we will have to convert those into columns.
    Private Function getDisplayIndicesForColumns(ByVal ptheQuickPeek As QuickPeekManager.QUICK_PEEK, ByVal theColumnDescriptors() As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR) As Integer()
        Dim pCurrentKey As String 'Will hold the string containing the complete ID info key for the grid.  It is the same key used by the columnordermanager dialog to build the dictionary
        Dim pReturnArray() As Integer 'Will hold the index not the descriptors
        Dim pColumnOrderEntries() As String
        Dim pColumnOrderDictionaryEntry As String
        Dim pDesiredColumnID As String
        Dim pDesiredColIndex As Integer
        Dim pColumnCounter As Integer
        pReturnArray = Nothing
        pCurrentKey = Trim(ptheQuickPeek.ID)
        If pCurrentKey Is Nothing Then Return Nothing
        If Not Me._QPSubKeys Is Nothing Then
            pCurrentKey = pCurrentKey & "." & Join(Me._QPSubKeys, ".")
        End If
        ' The key is built exactly as the Update methods build it, so a grid reopened with the
        ' same ID and sub-keys finds its own saved order.
        If SettingsQuikPeekColumnOrderDictionary.ContainsKey(pCurrentKey) = False Then Return Nothing
        Try
            ' Text up to the first # is dropped; entries written by UpdateColumnOrderDictionary
            ' contain no #, so the whole entry is kept.
            pColumnOrderDictionaryEntry = Me.getValuePartFromQPColumnsDictionaryEntry(SettingsQuikPeekColumnOrderDictionary(pCurrentKey))
            pColumnOrderEntries = Split(pColumnOrderDictionaryEntry, "|")
        Catch ex As Exception
            Return Nothing
        End Try

        pDesiredColIndex = 0
        pColumnCounter = 0
        For Each pCurrentColumn As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR In theColumnDescriptors
            If UCase(pCurrentColumn.ColumnHideFlag) <> "Y" Then
                pDesiredColumnID = pCurrentColumn.FormalColumnIdentifier
                ' Identifiers are trimmed here and when saved, so padding in a descriptor does not
                ' break the match; Array.IndexOf compares case-sensitively.
                pDesiredColIndex = Array.IndexOf(pColumnOrderEntries, Trim(pDesiredColumnID))
                If pDesiredColIndex < 0 Then
                    Return Nothing
                End If
                ' The array grows by one for each visible column, keeping its positions aligned
                ' with the grid column indices used in DisplayQPDetail.
                ReDim Preserve pReturnArray(pColumnCounter)
                pReturnArray(pColumnCounter) = pDesiredColIndex
                pColumnCounter = pColumnCounter + 1
            End If
        Next
        Return pReturnArray
    End Function
    ''' <summary>
    ''' Reads the saved window rectangle as four pipe-separated numbers, X|Y|Width|Height, the
    ''' format UpdateDimensionsDictionary writes. It returns a rectangle of -1 values when nothing
    ''' is saved under the key or the four numbers cannot be built.
    ''' </summary>
    Private Function GetFormDimension(ByVal ptheQuickPeek As QuickPeekManager.QUICK_PEEK) As Rectangle
        Dim pDimension As Drawing.Rectangle
        Dim pCurrentKey As String 'Will hold the string containing the complete info key for the grid
        Dim pCurrentFormDimensionEntries() As String
        Dim pPrevColumnDimensionsDictionaryEntry As String
        Dim pFormdimension As Drawing.Rectangle
        pFormdimension = New Drawing.Rectangle
        pCurrentFormDimensionEntries = Nothing
        pCurrentKey = Trim(ptheQuickPeek.ID)
        If pCurrentKey Is Nothing Then Return New Drawing.Rectangle(-1, -1, -1, -1)
        If Me._QPSubKeys Is Nothing = False Then
            pCurrentKey = pCurrentKey & "." & Join(Me._QPSubKeys, ".")
        End If
        If SettingsQuikPeekDimensionsDictionary.ContainsKey(pCurrentKey) = False Then Return New Drawing.Rectangle(-1, -1, -1, -1)
        Try
            pPrevColumnDimensionsDictionaryEntry = Me.getValuePartFromQPColumnsDictionaryEntry(SettingsQuikPeekDimensionsDictionary(pCurrentKey))
            pCurrentFormDimensionEntries = Split(pPrevColumnDimensionsDictionaryEntry, "|")
        Catch ex As Exception
            Return Nothing
        End Try
        Try
            ' The string entries are converted to Integer implicitly; fewer than four entries or
            ' non-numeric text throws, and the catch below substitutes the -1 marker.
            pDimension = New Rectangle(pCurrentFormDimensionEntries(0), pCurrentFormDimensionEntries(1), pCurrentFormDimensionEntries(2), pCurrentFormDimensionEntries(3))
        Catch ex As Exception
            pDimension = New Rectangle(-1, -1, -1, -1)
        End Try
        Return pDimension
    End Function
    ''' <summary>
    ''' Returns one saved width per visible column, or Nothing when no width entry exists, an entry
    ''' cannot be read, or a visible column is missing from the saved order. Widths are saved in
    ''' on-screen order, so each column's position in the order list selects its width: order
    ''' "B|A|C" with widths "80|120|60" gives column A 120 px.
    ''' </summary>
    Private Function getWidthsForColumns(ByVal ptheQuickPeek As QuickPeekManager.QUICK_PEEK, ByVal theColumnDescriptors() As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR) As Integer()
        Dim pCurrentKey As String 'Will hold the string containing the complete info key for the grid
        Dim pCurrentColumnOrderEntries() As String
        Dim pPrevColumnOrderDictionaryEntry As String
        Dim pCurrentColumnWidthEntries() As String
        Dim pPrevColumnWidthDictionaryEntry As String
        Dim pReturnArray() As Integer
        Dim pDesiredColumnID As String
        Dim pDesiredColIndex As Integer
        Dim pColumnCounter As Integer
        pReturnArray = Nothing
        pCurrentColumnOrderEntries = Nothing
        pCurrentColumnWidthEntries = Nothing
        pCurrentKey = Trim(ptheQuickPeek.ID)
        If pCurrentKey Is Nothing Then Return Nothing
        If Me._QPSubKeys Is Nothing = False Then
            pCurrentKey = pCurrentKey & "." & Join(Me._QPSubKeys, ".")
        End If
        If SettingsQuikPeekColumnWidthDictionary.ContainsKey(pCurrentKey) = False Then Return Nothing
        Try
            ' Only the width key is checked above; the order entry is read too, and if that read
            ' fails the catch returns Nothing, so no saved widths apply.
            pPrevColumnOrderDictionaryEntry = Me.getValuePartFromQPColumnsDictionaryEntry(SettingsQuikPeekColumnOrderDictionary(pCurrentKey))
            pCurrentColumnOrderEntries = Split(pPrevColumnOrderDictionaryEntry, "|")
            pPrevColumnWidthDictionaryEntry = Me.getValuePartFromQPColumnsDictionaryEntry(SettingsQuikPeekColumnWidthDictionary(pCurrentKey))
            pCurrentColumnWidthEntries = Split(pPrevColumnWidthDictionaryEntry, "|")
        Catch ex As Exception
            Return Nothing
        End Try
        pDesiredColIndex = 0
        pColumnCounter = 0
        For Each pCurrentColumn As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR In theColumnDescriptors
            If UCase(pCurrentColumn.ColumnHideFlag) <> "Y" Then
                pDesiredColumnID = pCurrentColumn.FormalColumnIdentifier
                pDesiredColIndex = Array.IndexOf(pCurrentColumnOrderEntries, Trim(pDesiredColumnID))
                If pDesiredColIndex < 0 Then
                    Return Nothing
                End If
                ReDim Preserve pReturnArray(pColumnCounter)
                ' A width list shorter than the order list leaves the extra columns at -1, meaning
                ' auto-size.
                If pDesiredColIndex < pCurrentColumnWidthEntries.Length Then
                    Try
                        If IsNumeric(pCurrentColumnWidthEntries(pDesiredColIndex)) Then
                            pReturnArray(pColumnCounter) = CInt(pCurrentColumnWidthEntries(pDesiredColIndex))
                        Else
                            pReturnArray(pColumnCounter) = -1
                        End If
                    Catch ex As Exception
                        pReturnArray(pColumnCounter) = -1
                    End Try
                Else
                    pReturnArray(pColumnCounter) = -1
                End If
                pColumnCounter = pColumnCounter + 1
            End If
        Next
        Return pReturnArray
    End Function
    ''' <summary>
    ''' Returns the text after the first #, or the whole entry when there is none, because IndexOf
    ''' gives -1 and the start index becomes 0: "x#10|20" gives "10|20", while "10|20" stays
    ''' "10|20".
    ''' </summary>
    Private Function getValuePartFromQPColumnsDictionaryEntry(ByVal theEntry As String) As String
        Dim pIndex As Integer
        If theEntry Is Nothing Then Return Nothing
        pIndex = theEntry.IndexOf("#") + 1
        Return theEntry.Substring(pIndex)
    End Function
    Private Sub UpdateDimensionsDictionary()
        Dim pCurrentValue As String
        Dim pCurrentKey As String
        If Me._CurrentQP.ID Is Nothing Then Exit Sub
        pCurrentValue = Nothing
        pCurrentKey = Trim(Me._CurrentQP.ID)
        If Me._QPSubKeys Is Nothing = False Then
            pCurrentKey = pCurrentKey & "." & Join(Me._QPSubKeys, ".")
        End If
        ' Written as X|Y|Width|Height, the order GetFormDimension expects when it rebuilds the
        ' rectangle; any earlier entry under the key is replaced.
        pCurrentValue = Me.Location.X.ToString & "|" & Me.Location.Y.ToString & "|" & Me.Width.ToString & "|" & Me.Height.ToString
        If SettingsQuikPeekDimensionsDictionary.ContainsKey(pCurrentKey) = True Then
            SettingsQuikPeekDimensionsDictionary(pCurrentKey) = pCurrentValue
        Else
            SettingsQuikPeekDimensionsDictionary.Add(pCurrentKey, pCurrentValue)
        End If
    End Sub
    Private Sub UpdateColumnOrderDictionary()
        Dim pColumnDescriptor As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR
        Dim pCurrentKey As String
        Dim pColumnOrderArray() As String
        Dim pColumnOrderDictionaryEntry As String
        If Me._CurrentQP.ID Is Nothing Then Exit Sub
        pColumnOrderArray = Nothing
        pColumnOrderDictionaryEntry = Nothing
        pCurrentKey = Trim(Me._CurrentQP.ID)
        If Me._QPSubKeys Is Nothing = False Then
            pCurrentKey = pCurrentKey & "." & Join(Me._QPSubKeys, ".")
        End If
        ' One slot per grid column, filled by DisplayIndex; display indices run from 0 to
        ' ColumnCount - 1 without repeats, so each slot receives exactly one identifier.
        ReDim pColumnOrderArray(Me.grdQuickPeek.ColumnCount - 1)
        For Each pCurrentColumn As System.Windows.Forms.DataGridViewColumn In Me.grdQuickPeek.Columns
            ' Relies on DisplayQPDetail having stored each column's descriptor in Tag.
            pColumnDescriptor = CType(pCurrentColumn.Tag, QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR)
            pColumnOrderArray(pCurrentColumn.DisplayIndex) = Trim(pColumnDescriptor.FormalColumnIdentifier)
        Next
        ' The joined list reads in on-screen order, which is how getDisplayIndicesForColumns turns
        ' a column's position in the list back into its display index.
        pColumnOrderDictionaryEntry = Join(pColumnOrderArray, "|")
        If SettingsQuikPeekColumnOrderDictionary.ContainsKey(pCurrentKey) = True Then
            SettingsQuikPeekColumnOrderDictionary(pCurrentKey) = pColumnOrderDictionaryEntry
        Else
            SettingsQuikPeekColumnOrderDictionary.Add(pCurrentKey, pColumnOrderDictionaryEntry)
        End If
    End Sub
    Private Sub UpdateColumnWidthDictionary()
        Dim pCurrentKey As String
        Dim pColumnWidthArray() As String
        Dim pColumnWidthDictionaryEntry As String
        If Me._CurrentQP.ID Is Nothing Then Exit Sub
        pColumnWidthArray = Nothing
        pColumnWidthDictionaryEntry = Nothing
        pCurrentKey = Trim(Me._CurrentQP.ID)
        If Me._QPSubKeys Is Nothing = False Then
            pCurrentKey = pCurrentKey & "." & Join(Me._QPSubKeys, ".")
        End If
        ' Widths are placed by DisplayIndex exactly as identifiers are in
        ' UpdateColumnOrderDictionary, so position i of both saved lists describes one column;
        ' getWidthsForColumns depends on this pairing.
        ReDim pColumnWidthArray(Me.grdQuickPeek.ColumnCount - 1)
        For Each pCurrentColumn As System.Windows.Forms.DataGridViewColumn In Me.grdQuickPeek.Columns
            pColumnWidthArray(pCurrentColumn.DisplayIndex) = pCurrentColumn.Width.ToString
        Next
        pColumnWidthDictionaryEntry = Join(pColumnWidthArray, "|")
        If SettingsQuikPeekColumnWidthDictionary.ContainsKey(pCurrentKey) = True Then
            SettingsQuikPeekColumnWidthDictionary(pCurrentKey) = pColumnWidthDictionaryEntry
        Else
            SettingsQuikPeekColumnWidthDictionary.Add(pCurrentKey, pColumnWidthDictionaryEntry)
        End If
    End Sub

    Private Function getColumnAlignmentFromString(ByVal theString As String) As System.Windows.Forms.DataGridViewContentAlignment
        'This function translates short "R,C,L" into actuall DataGridViewCellStyle.Alignment values
        Dim pCellAlignment As System.Windows.Forms.DataGridViewContentAlignment
        Dim pAlignment As String
        ' Trims and upper-cases the input; anything other than R or C, and a Nothing input, gives
        ' top-left.
        pCellAlignment = DataGridViewContentAlignment.TopLeft
        If theString Is Nothing Then Return pCellAlignment
        pAlignment = UCase(Trim(theString))
        If pAlignment = "R" Then
            pCellAlignment = DataGridViewContentAlignment.TopRight
        ElseIf pAlignment = "C" Then
            pCellAlignment = DataGridViewContentAlignment.TopCenter
        Else
            pCellAlignment = DataGridViewContentAlignment.TopLeft
        End If

        Return pCellAlignment
    End Function
    'The following function will assist in the computation of the appropriate column width as the data array is
    'populated within the grid for the various columns:
    Private Function GetDesiredWidthForEntry(ByVal theEntry As String) As Integer
        ' Pads the text with two spaces on each side and measures it in the grid's default cell
        ' font, so the width includes a margin; ToSize truncates to whole pixels. A Graphics
        ' object is created and disposed on every call, which happens for each visible cell that
        ' is being auto-sized during loading.
        Dim graphic As Drawing.Graphics
        Dim size As System.Drawing.Size
        graphic = Me.grdQuickPeek.CreateGraphics
        theEntry = Space(2) & theEntry & Space(2)
        size = graphic.MeasureString(theEntry, Me.grdQuickPeek.DefaultCellStyle.Font).ToSize
        graphic.Dispose()
        Return size.Width
    End Function


    ''' <summary>
    ''' Counts descriptors whose hide flag is Nothing or anything other than Y in any case. This
    ''' must agree with the visibility test in DisplayQPDetail, where a Nothing flag also counts as
    ''' visible, because the result sets the grid's column count.
    ''' </summary>
    Private Function getNumberOfColumnsToShow(ByVal theCols() As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR) As Integer

        Dim pReturnValue As Integer
        pReturnValue = 0
        If theCols Is Nothing Then Return 0
        For Each pCurrentCol As QuickPeekManager.QUICKPEEK_COLUMN_DESCRIPTOR In theCols
            If pCurrentCol.ColumnHideFlag Is Nothing = True Then
                pReturnValue = pReturnValue + 1
            ElseIf UCase(pCurrentCol.ColumnHideFlag) <> "Y" Then
                pReturnValue = pReturnValue + 1
            End If
        Next
        Return pReturnValue
    End Function

    ''' <summary>
    ''' Parses exactly four year digits, two month digits and two day digits with the invariant
    ''' culture, then formats the value as the current culture's short date. A Nothing input, or
    ''' text not in that form, returns Nothing.
    ''' </summary>
    Private Function GetDateStringFromCCYYMMDD(ByVal theString As String) As String
        Dim pDateValue As Date
        Dim pDateString As String
        If theString Is Nothing Then Return Nothing
        Try
            pDateValue = Date.ParseExact(theString, "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            pDateString = pDateValue.ToShortDateString
        Catch ex As Exception
            pDateString = Nothing
        End Try
        Return pDateString
    End Function

    ''' <summary>
    ''' The menu item and the toolbar button for each action have separate handlers that do the same
    ''' thing; closing raises FormClosing, which saves the settings.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        Me.Close()
    End Sub
    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Output is delegated entirely to the grid's own OutputGrid method; the menu handler below
    ''' makes the same call.
    ''' </summary>
    Private Sub tsbGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGridOutput.Click
        Me.grdQuickPeek.OutputGrid()
    End Sub
    Private Sub tsmGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGridOutput.Click
        Me.grdQuickPeek.OutputGrid()
    End Sub
    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click
        Me.PrintForm()
    End Sub
    ''' <summary>
    ''' Both print-screen handlers go through this method, so the printer call and its arguments
    ''' live in one place.
    ''' </summary>
    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click
        Me.PrintForm()
    End Sub
End Class
