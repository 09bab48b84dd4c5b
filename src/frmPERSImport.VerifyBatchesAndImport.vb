' Loads fixed-length import files into grdMain and sends the imported rows to the server for
' checking in batches. BulkImport clears the verified and saved flags, hands off to a routine
' chosen by _FormMode, then refreshes the menu. Each format routine finds its file-type record in
' _FTRecords and sets up the grid's import columns from the matching non-RFU records in
' _FFRecords. It then runs the grid import and appends one row per imported line, holding the file
' number, District, Year, MonthID, the raw record and the converted fields. VerifyRecordSet splits
' an UpdateSet into batches of 47 lines, calls CallServerForRecords for each, and writes the
' returned error messages into grid column 0.
Imports TELTANORSystem.Security
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.FormsAccess
Imports TELTANORSystem.Utilities
Imports TELTANORSystem.DataAccess
Imports SolteZa.DataModels
Imports TELTANORSystem.Globals
Imports TELTANORNetRestClients

Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form

#Region "Module Level Fields/Properties"

#End Region

    ''' <summary>
    ''' Each batch copies District, MonthID, ReportTitle and Year from holdRecordSet, plus the
    ''' LineData, GridRow and ErrorMessage of up to 47 lines, kept in their original order.
    ''' </summary>
    Private Sub VerifyRecordSet(ByRef holdRecordSet As UpdateSet)
        ' records passed here have to be verified just like the entry screen.  the problem is there are
        ' multiple records in a single database call to verify them.  this code will loop through and call server as many times as necessary 
        ' until all records are processed.
        Dim MasterArray() As UpdateSet
        Dim MasterArrayIndex As Integer = -1
        ' c1 starts at 47, so the first line is already past 46 and opens batch 0; after that c1
        ' counts 0 to 46 within a batch. Example: 100 lines give batches of 47, 47 and 6 lines,
        ' taken from source indices 0-46, 47-93 and 94-99.
        Dim c1 As Integer = 47
        For i = 0 To UBound(holdRecordSet.LinesToUpdate)
            c1 += 1
            If c1 > 46 Then
                MasterArrayIndex = MasterArrayIndex + 1
                'IMPORTANT LINE ONE THE NEXT LINE DOES!!!
                ReDim Preserve MasterArray(MasterArrayIndex)
                MasterArray(MasterArrayIndex) = New UpdateSet
                MasterArray(MasterArrayIndex).District = holdRecordSet.District
                MasterArray(MasterArrayIndex).MonthID = holdRecordSet.MonthID
                MasterArray(MasterArrayIndex).ReportTitle = holdRecordSet.ReportTitle
                MasterArray(MasterArrayIndex).Year = holdRecordSet.Year
                c1 = 0
            End If
            ' The current batch's LinesToUpdate grows by one slot for each line; c1 is reset when
            ' a new batch opens, so a new batch starts at one element.
            ReDim Preserve MasterArray(MasterArrayIndex).LinesToUpdate(c1)
            With MasterArray(MasterArrayIndex).LinesToUpdate(c1)
                .LineData = holdRecordSet.LinesToUpdate(i).LineData
                .GridRow = holdRecordSet.LinesToUpdate(i).GridRow
                .ErrorMessage = holdRecordSet.LinesToUpdate(i).ErrorMessage
            End With
        Next
        ' The last argument marks the batch's place in the sequence: "X" for a lone batch,
        ' otherwise "F" for the first, "L" for the last and "C" for any in between. Example: three
        ' batches are sent as F, C, L; two batches as F, L.
        For i = 0 To UBound(MasterArray) ' obviously here i am looping round the verify set by 47 as above
            If MasterArray.Length = 1 Then
                CallServerForRecords(MasterArray(i), False, "X")
            Else
                If i = 0 Then
                    CallServerForRecords(MasterArray(i), False, "F")
                Else
                    If i = UBound(MasterArray) Then
                        CallServerForRecords(MasterArray(i), False, "L")
                    Else
                        CallServerForRecords(MasterArray(i), False, "C")
                    End If
                End If
            End If
            ' _ValidatedRecords is read straight after each call, so it must hold the results for
            ' the batch just sent, one per line and in the same order. Its upper bound drives this
            ' copy and must not exceed the batch's last index.
            For c2 = 0 To UBound(_ValidatedRecords) ' and then looping round the results here and posting to array just as above
                MasterArray(i).LinesToUpdate(c2).ErrorMessage = _ValidatedRecords(c2).ErrorMessage
            Next
        Next
        ' Each message goes to the grid row stored in its GridRow, so the results land on the
        ' right rows however the lines were batched.
        For cc1 = 0 To UBound(MasterArray) ' finally writing the results to the screen
            For cc2 = 0 To UBound(MasterArray(cc1).LinesToUpdate)
                grdMain.SetCellValue(0, MasterArray(cc1).LinesToUpdate(cc2).GridRow, MasterArray(cc1).LinesToUpdate(cc2).ErrorMessage)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Imported rows count as neither verified nor saved, so both flags are cleared before
    ''' dispatching. EnableDisableMenu runs last, after the new rows exist.
    ''' </summary>
    Private Sub BulkImport()

        _booDataVerified = False
        _booDataSaved = False

        ' A mode with no matching case imports nothing, but the flags are still cleared and the
        ' menu still refreshed.
        Select Case _FormMode
            Case ImportMode.Format001Mode
                BulkImportFormat001()

            Case ImportMode.Format002Mode
                BulkImportFormat002()

            Case ImportMode.Format003Mode
                BulkImportFormat003()
        End Select

        EnableDisableMenu()

    End Sub

    ''' <summary>
    ''' Configures grdMain's fixed-length import from the field definitions of file type "001", runs
    ''' the import, and appends the results below any rows already in the grid.
    ''' </summary>
    Private Sub BulkImportFormat001()
        Dim iCurrentFF As Integer
        Dim iAllowedRows As Integer = 0
        Dim iColNum As Integer
        Dim sFieldID As String
        Dim sDataType As String
        Dim grd_rowHeader As Integer
        Dim colTypes() As String = Nothing

        ' Without field definitions no columns can be configured, so nothing is imported.
        If IsNothing(_FFRecords) Then Exit Sub

        'Find All The current FF records
        iCurrentFF = 0
        ' If FormMode is not Format001Mode, or no record has FileID "001", iCurrentFF stays 0 and
        ' the first _FTRecords entry is used.
        For ii = 0 To UBound(_FTRecords)
            If FormMode = ImportMode.Format001Mode Then
                If _FTRecords(ii).FileID = "001" Then
                    iCurrentFF = ii
                    Exit For
                End If
            End If
        Next

        'Now process the 001 record
        iAllowedRows = 0

        ' Counts the non-RFU fields of the chosen file type. The next loop applies the same two
        ' filters, so this count equals the number of columns it defines.
        For ii = 0 To UBound(_FFRecords)
            If Not _FFRecords(ii).FieldID.Trim = "RFU" Then
                If _FTRecords(iCurrentFF).FileID = _FFRecords(ii).FileID Then
                    iAllowedRows = iAllowedRows + 1
                End If
            End If
        Next

        iColNum = -1

        With grdMain
            .ImportMaximumRows = 999999
            .ImportAllowFixedLengthFile = True
            .ImportColumns = iAllowedRows
            .ImportReturnFixedLengthFileRow = True
        End With

        ' Columns are named Column0, Column1 and so on in definition order; colTypes keeps each
        ' trimmed DataType so the row loop can convert values by column.
        For ii = 0 To UBound(_FFRecords)
            If _FTRecords(iCurrentFF).FileID = _FFRecords(ii).FileID Then
                If Not _FFRecords(ii).FieldID.Trim = "RFU" Then
                    iColNum = iColNum + 1
                    sFieldID = "Column" + iColNum.ToString
                    grdMain.ImportColumnDataName(iColNum) = sFieldID
                    ReDim Preserve colTypes(iColNum)
                    colTypes(iColNum) = _FFRecords(ii).DataType.Trim
                    ' The first DataType character picks the parse style. "DT" and "A", "N" or
                    ' unknown types parse as Standard; other "D", "S" and "Z" types parse as
                    ' FixedLength with the decimal count taken from the fourth character. Example:
                    ' for a fourth character of "2" the column gets 2 decimals; a non-digit there
                    ' makes CInt throw.
                    sDataType = Mid(_FFRecords(ii).DataType, 1, 1)
                    Select Case sDataType
                        Case "A"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                        Case "D"
                            If Mid(_FFRecords(ii).DataType, 2, 1) = "T" Then
                                grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                            Else
                                grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.FixedLength
                                grdMain.ImportColumnFixedNumberOfDecimals(iColNum) = CInt(Mid(_FFRecords(ii).DataType, 4, 1))
                            End If
                        Case "N"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                        Case "S"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.FixedLength
                            grdMain.ImportColumnFixedNumberOfDecimals(iColNum) = CInt(Mid(_FFRecords(ii).DataType, 4, 1))
                        Case "Z"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.FixedLength
                            grdMain.ImportColumnFixedNumberOfDecimals(iColNum) = CInt(Mid(_FFRecords(ii).DataType, 4, 1))
                        Case Else
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                    End Select

                    grdMain.ImportColumnHeader(iColNum) = _FFRecords(ii).FieldDesc.Trim
                    grdMain.ImportColumnRequired(iColNum) = False

                    ' Outside "DT" fields, MaxLen is ColWidth, with one extra character for types
                    ' starting with "Z" or "D". Example: a "Z" field with ColWidth 8 gets MaxLen
                    ' 9, while its fixed-length slice stays 8 wide.
                    If Mid(_FFRecords(ii).DataType, 1, 2) = "DT" Then
                        'Change the mask for the case the Date Col is imported as "20100114"
                        grdMain.ImportColumnMaxLen(iColNum) = 25
                    Else
                        grdMain.ImportColumnMaxLen(iColNum) = CInt(_FFRecords(ii).ColWidth)
                        If Mid(_FFRecords(ii).DataType, 1, 1) = "Z" OrElse Mid(_FFRecords(ii).DataType, 1, 1) = "D" Then
                            grdMain.ImportColumnMaxLen(iColNum) = grdMain.ImportColumnMaxLen(iColNum) + 1
                        End If
                    End If

                    ' StartCol and ColWidth give where each field's slice starts and how wide it
                    ' is within every fixed-length line.
                    grdMain.ImportColumnFixedLengthSize(iColNum) = CInt(_FFRecords(ii).ColWidth)
                    grdMain.ImportColumnFixedLengthPosition(iColNum) = CInt(_FFRecords(ii).StartCol)
                End If
            End If
        Next

        ' Rows are appended only when the import reports success. Each successful import bumps
        ' _FileNumber, so every row from one file gets the same zero-padded tag, e.g. 3 becomes
        ' "0003".
        If grdMain.ImportUserData Then  'Here is the magic!!!
            With grdMain
                _FileNumber += 1
                'find out what grid line were are currently at.
                'set the header row as its currently frozen
                grd_rowHeader = 0
                ' The existing row count is the offset for the new rows, so earlier imports stay
                ' in place; if the cast fails the offset stays 0. Row i + grd_rowHeader is written
                ' after AddRow on the basis that AddRow appends at the end.
                Try
                    grd_rowHeader = CType(grdMain, DataGridView).RowCount
                Catch ex As Exception

                End Try

                ' Grid layout: column 0 holds the error message written by VerifyRecordSet;
                ' columns 1-4 hold file number, District, Year and MonthID; column 5 holds the raw
                ' record; imported field n goes to column n + 6.
                For i = 0 To .ImportRows - 1
                    .AddRow()
                    .SetCellValue(1, i + grd_rowHeader, _FileNumber.ToString.PadLeft(4, "0"c))
                    .SetCellValue(2, i + grd_rowHeader, District)
                    .SetCellValue(3, i + grd_rowHeader, Year)
                    .SetCellValue(4, i + grd_rowHeader, MonthID)
                    ' When the import returned the raw line in FilterRecordColumn it is stored as
                    ' is; otherwise CreateFixedLengthString builds column 5 from row i.
                    If .ImportDataTable.Columns.Contains("FilterRecordColumn") Then
                        .SetCellValue(5, i + grd_rowHeader, .ImportGetCellData(i, "FilterRecordColumn"))
                    Else
                        .SetCellValue(5, i + grd_rowHeader, CreateFixedLengthString(i))
                    End If

                    For col = 0 To .ImportColumns - 1
                        Dim fld As String = "Column" + col.ToString
                        Dim typeField As String = colTypes(col)

                        ' Only a trimmed DataType of exactly "DT" is reformatted; every other type
                        ' is copied as the grid imported it.
                        Select Case typeField
                            Case "DT"
                                ' With the raw line present, the date text is read as yyyymmdd and
                                ' rearranged. Example: "20100114" becomes "01/14/2010"; shorter
                                ' text yields shorter pieces, because Mid returns what is
                                ' available.
                                If .ImportDataTable.Columns.Contains("FilterRecordColumn") Then
                                    Dim d As String = .ImportGetCellData(i, fld).ToString
                                    Dim getD As String = ""
                                    Try
                                        getD = Mid(d, 5, 2) + "/" + Mid(d, 7, 2) + "/" + Mid(d, 1, 4)
                                    Catch ex As Exception

                                    End Try
                                    .SetCellValue(col + 6, i + grd_rowHeader, getD)
                                Else
                                    ' If parsing fails, TryParse leaves dt at Date.MinValue, and
                                    ' that date's short form is written rather than an empty cell.
                                    Dim dt As Date = Date.MinValue
                                    Date.TryParse(.ImportGetCellData(i, fld).ToString, dt)
                                    .SetCellValue(col + 6, i + grd_rowHeader, dt.ToShortDateString)
                                End If
                            Case Else
                                .SetCellValue(col + 6, i + grd_rowHeader, .ImportGetCellData(i, fld))
                        End Select
                    Next
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' Works like BulkImportFormat001 but for file type "002". The import also keeps only lines
    ''' whose RECID field holds "1", and only "Z" fields get the extra MaxLen character.
    ''' </summary>
    Private Sub BulkImportFormat002()

        Dim iCurrentFF As Integer
        Dim iAllowedRows As Integer = 0
        Dim iColNum As Integer
        Dim sFieldID As String
        Dim sDataType As String
        Dim grd_rowHeader As Integer
        Dim colTypes() As String = Nothing

        If IsNothing(_FFRecords) Then Exit Sub

        'Find All The current FF records
        iCurrentFF = 0
        ' As in the 001 routine, iCurrentFF falls back to 0 when FormMode differs or no "002"
        ' record exists.
        For ii = 0 To UBound(_FTRecords)
            If FormMode = ImportMode.Format002Mode Then
                If _FTRecords(ii).FileID = "002" Then
                    iCurrentFF = ii
                    Exit For
                End If
            End If
        Next

        'Now process the 002 record
        iAllowedRows = 0

        For ii = 0 To UBound(_FFRecords)
            If Not _FFRecords(ii).FieldID.Trim = "RFU" Then
                If _FTRecords(iCurrentFF).FileID = _FFRecords(ii).FileID Then
                    iAllowedRows = iAllowedRows + 1
                End If
            End If
        Next

        iColNum = -1

        With grdMain
            .ImportMaximumRows = 999999
            .ImportAllowFixedLengthFile = True
            .ImportColumns = iAllowedRows
            .ImportReturnFixedLengthFileRow = True
            ' The filter value is compared against the column chosen at the RECID check below;
            ' without a RECID field this routine never sets that filter column.
            .ImportFixedLengthFileFilter = "1"  'This will catch the child record normally 001, 003
        End With

        For ii = 0 To UBound(_FFRecords)
            If _FTRecords(iCurrentFF).FileID = _FFRecords(ii).FileID Then
                If Not _FFRecords(ii).FieldID.Trim = "RFU" Then
                    iColNum = iColNum + 1
                    sFieldID = "Column" + iColNum.ToString
                    grdMain.ImportColumnDataName(iColNum) = sFieldID
                    ReDim Preserve colTypes(iColNum)
                    colTypes(iColNum) = _FFRecords(ii).DataType.Trim
                    ' The import column index of the RECID field becomes the column the filter is
                    ' tested on.
                    If _FFRecords(ii).FieldID.Trim = "RECID" Then
                        grdMain.ImportFixedLengthFileFilterCol = iColNum
                    End If
                    sDataType = Mid(_FFRecords(ii).DataType, 1, 1)
                    Select Case sDataType
                        Case "A"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                        Case "D"
                            If Mid(_FFRecords(ii).DataType, 2, 1) = "T" Then
                                grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                            Else
                                grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.FixedLength
                                grdMain.ImportColumnFixedNumberOfDecimals(iColNum) = CInt(Mid(_FFRecords(ii).DataType, 4, 1))
                            End If
                        Case "N"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                        Case "S"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.FixedLength
                            grdMain.ImportColumnFixedNumberOfDecimals(iColNum) = CInt(Mid(_FFRecords(ii).DataType, 4, 1))
                        Case "Z"
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.FixedLength
                            grdMain.ImportColumnFixedNumberOfDecimals(iColNum) = CInt(Mid(_FFRecords(ii).DataType, 4, 1))
                        Case Else
                            grdMain.ImportColumnType(iColNum) = TELTANORGridNET.ColumnImportType.Standard
                    End Select

                    grdMain.ImportColumnHeader(iColNum) = _FFRecords(ii).FieldDesc.Trim
                    grdMain.ImportColumnRequired(iColNum) = False
                    ' "DT" fields get MaxLen 25; others get ColWidth.
                    If Mid(_FFRecords(ii).DataType, 1, 2) = "DT" Then
                        'Change the mask for the case the Date Col is imported as "20100114"
                        grdMain.ImportColumnMaxLen(iColNum) = 25
                    Else
                        grdMain.ImportColumnMaxLen(iColNum) = CInt(_FFRecords(ii).ColWidth)
                    End If

                    ' Unlike the 001 routine, "D" types get no extra character here. Example: a
                    ' "Z" field with ColWidth 6 gets MaxLen 7, while a "D" field with ColWidth 6
                    ' stays at 6.
                    If Mid(_FFRecords(ii).DataType, 1, 1) = "Z" Then
                        grdMain.ImportColumnMaxLen(iColNum) = grdMain.ImportColumnMaxLen(iColNum) + 1
                    End If

                    grdMain.ImportColumnFixedLengthSize(iColNum) = CInt(_FFRecords(ii).ColWidth)
                    grdMain.ImportColumnFixedLengthPosition(iColNum) = CInt(_FFRecords(ii).StartCol)
                End If
            End If
        Next

        ' From here the row building matches the 001 routine: same file-number tag, same offset
        ' below existing rows, same column layout and same date handling.
        If grdMain.ImportUserData Then  'Here is the magic!!!
            With grdMain
                _FileNumber += 1
                'find out what grid line were are currently at.
                'set the header row as its currently frozen
                grd_rowHeader = 0
                Try
                    grd_rowHeader = CType(grdMain, DataGridView).RowCount
                Catch ex As Exception

                End Try

                For i = 0 To .ImportRows - 1
                    .AddRow()
                    .SetCellValue(1, i + grd_rowHeader, _FileNumber.ToString.PadLeft(4, "0"c))
                    .SetCellValue(2, i + grd_rowHeader, District)
                    .SetCellValue(3, i + grd_rowHeader, Year)
                    .SetCellValue(4, i + grd_rowHeader, MonthID)
                    If .ImportDataTable.Columns.Contains("FilterRecordColumn") Then
                        .SetCellValue(5, i + grd_rowHeader, .ImportGetCellData(i, "FilterRecordColumn"))
                    Else
                        .SetCellValue(5, i + grd_rowHeader, CreateFixedLengthString(i))
                    End If

                    For col = 0 To .ImportColumns - 1
                        Dim fld As String = "Column" + col.ToString
                        Dim typeField As String = colTypes(col)

                        Select Case typeField
                            Case "DT"
                                If .ImportDataTable.Columns.Contains("FilterRecordColumn") Then
                                    Dim d As String = .ImportGetCellData(i, fld).ToString
                                    Dim getD As String = ""
                                    Try
                                        getD = Mid(d, 5, 2) + "/" + Mid(d, 7, 2) + "/" + Mid(d, 1, 4)
                                    Catch ex As Exception

                                    End Try
                                    .SetCellValue(col + 6, i + grd_rowHeader, getD)
                                Else
                                    Dim dt As Date = Date.MinValue
                                    Date.TryParse(.ImportGetCellData(i, fld).ToString, dt)
                                    .SetCellValue(col + 6, i + grd_rowHeader, dt.ToShortDateString)
                                End If
                            Case Else
                                .SetCellValue(col + 6, i + grd_rowHeader, .ImportGetCellData(i, fld))
                        End Select
                    Next
                Next
            End With
        End If

    End Sub

End Class
