Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets up the grid's fixed-width import from the "003" field layout, then appends the imported
    ''' rows tagged with file number, district, year and month. Nothing happens when _FFRecords is
    ''' Nothing.
    ''' </summary>
    Private Sub BulkImportFormat003()
        'this will bulk import the user data en masse for format 003 pers import
        If IsNothing((_FFRecords)) = False Then
            'we need to define the number of columns so search for the respective file id in records
            Dim liRecordNum As Integer
            Dim cnt As Integer
            Dim lngColumnCount As Integer

            ' If no "003" layout exists, or the mode is not Format003, liRecordNum stays 0 and the
            ' first file layout's FileID is used.
            For cnt = 0 To UBound(_FTRecords)
                If FormMode = ImportMode.Format003Mode Then
                    If _FTRecords(cnt).FileID = "003" Then
                        liRecordNum = cnt
                        Exit For
                    End If
                End If
            Next cnt
            'for this particular instance, we are going to add the rec id and fixed length column
            'at the front and back of each record line so the definition of the columns are
            'in excess of abit
            'now we define the number of columns by counting the ff layout for this file id
            lngColumnCount = 0
            ' Non-RFU fields are counted in the same order as the column setup below and in
            ' CreateFixedLengthString. This keeps "ColumnN" naming the same field in every place,
            ' so all three loops must filter and order alike.
            For cnt = 0 To UBound(_FFRecords)
                'dont want to count the rfu fields
                If _FFRecords(cnt).FieldID.Trim <> "RFU" Then
                    If _FTRecords(liRecordNum).FileID = _FFRecords(cnt).FileID Then
                        lngColumnCount += 1
                    End If
                End If
            Next cnt
            'set the column import to be that count

            Dim lngCount As Integer = -1
            Dim lstrColumnTypes(lngColumnCount - 1) As String

            With grdMain
                .ImportMaximumRows = 999999
                .ImportAllowFixedLengthFile = True
                .ImportColumns = lngColumnCount
                ' When the import returns the source line, the "FilterRecordColumn" check below
                ' copies it as is. Otherwise the line is rebuilt from the typed cells.
                .ImportReturnFixedLengthFileRow = True
                .ImportFixedLengthFileFilter = "1"
                For cnt = 0 To UBound(_FFRecords)
                    If _FTRecords(liRecordNum).FileID = _FFRecords(cnt).FileID Then
                        If _FFRecords(cnt).FieldID.Trim <> "RFU" Then
                            lngCount += 1
                            'set the import column name
                            Dim lstrColumnName As String = "Column" + lngCount.ToString
                            'set the import type
                            .ImportColumnDataName(lngCount) = lstrColumnName
                            lstrColumnTypes(lngCount) = _FFRecords(cnt).DataType.Trim
                            ' The filter column index points at the RECID field's position among
                            ' the imported columns.
                            If _FFRecords(cnt).FieldID.Trim = "RECID" Then
                                .ImportFixedLengthFileFilterCol = lngCount
                            End If
                            'lets do some evaluation for types
                            Select Case Mid(_FFRecords(cnt).DataType, 1, 1)
                                Case "A"
                                    .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceStringType
                                Case "D"
                                    If (Mid(_FFRecords(cnt).DataType, 2, 1)) = "T" Then
                                        .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceStringType
                                    Else
                                        'this would be  money field
                                        .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceMoneyType
                                        .ImportColumnFixedNumberOfDecimals(lngCount) = CInt(Mid(_FFRecords(cnt).DataType, 4, 1))
                                    End If
                                Case "N"
                                    .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceStringType
                                Case "S"
                                    .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceMoneyType
                                    .ImportColumnFixedNumberOfDecimals(lngCount) = CInt(Mid(_FFRecords(cnt).DataType, 4, 1))
                                Case "Z"
                                    .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceMoneyType
                                    .ImportColumnFixedNumberOfDecimals(lngCount) = CInt(Mid(_FFRecords(cnt).DataType, 4, 1))
                                Case Else
                                    .ImportColumnType(lngCount) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.ucEnforceStringType
                            End Select
                            .ImportColumnHeader(lngCount) = _FFRecords(cnt).FieldDesc.Trim
                            .ImportColumnRequired(lngCount) = False
                            ' Date columns allow 25 characters so the reformatted date text fits,
                            ' instead of the raw field width.
                            If (Mid(_FFRecords(cnt).DataType, 1, 2)) = "DT" Then
                                .ImportColumnMaxLen(lngCount) = 25
                            Else
                                .ImportColumnMaxLen(lngCount) = _FFRecords(cnt).ColWidth
                            End If
                            'if the column is a filter flag then we need to add an extra value to the column max len
                            If Mid(_FFRecords(cnt).DataType, 1, 1) = "Z" Then
                                ' Incremented by 1 for the negative padding character.
                                .ImportColumnMaxLen(lngCount) += 1
                            End If
                            ' Size and position come straight from the field layout, so the grid
                            ' slices each line exactly as CreateFixedLengthString rebuilds it.
                            .ImportColumnFixedLengthSize(lngCount) = _FFRecords(cnt).ColWidth
                            .ImportColumnFixedLengthPosition(lngCount) = _FFRecords(cnt).StartCol
                        End If
                    End If
                Next cnt

            End With

            'now we input the user data and add the header values
            If grdMain.ImportUserData = True Then
                With grdMain
                    'increment the filenumber
                    _FileNumber += 1
                    'now set the values for this import
                    Dim liRowCount As Integer = 0
                    Try
                        ' New rows are appended after the existing grid rows, so import row i
                        ' lands at grid row i + liRowCount.
                        liRowCount = grdMain.RowCount
                    Catch ex As Exception

                    End Try
                    For i As Integer = 0 To .ImportRows - 1
                        'add the new row to the grid for data entry
                        .AddRow()
                        'set the various other hidden columns
                        .SetCellValue(1, i + liRowCount, _FileNumber.ToString.PadLeft(4, "0"c))
                        .SetCellValue(2, i + liRowCount, District)
                        .SetCellValue(3, i + liRowCount, Year)
                        .SetCellValue(4, i + liRowCount, MonthID)
                        'now we set the record id
                        If .ImportDataTable.Columns.Contains("FilterRecordColumn") = True Then
                            'the import table will already have fixed length created
                            .SetCellValue(5, i + liRowCount, .ImportGetCellData(i, "FilterRecordColumn"))
                        Else
                            'we have to get the standard fixed length string from local routine
                            .SetCellValue(5, i + liRowCount, CreateFixedLengthString(i))
                        End If

                        For cCol As Integer = 0 To .ImportColumns - 1
                            'get the columnname
                            Dim lstrColumnName As String = "Column" + cCol.ToString
                            Dim lstrTypeCheck As String = lstrColumnTypes(cCol)
                            If lstrTypeCheck = "DT" Then
                                'this is done so we can handle dates in proper format
                                If .ImportDataTable.Columns.Contains("FilterRecordColumn") = True Then
                                    Dim lstrTemp As String = .ImportGetCellData(i, lstrColumnName).ToString
                                    'convert the value to date
                                    Dim lstrDate As String = ""
                                    Try
                                        ' The raw CCYYMMDD text is rearranged as MM/DD/CCYY:
                                        ' characters 5-6 are the month, 7-8 the day and 1-4 the
                                        ' year. A value shorter than eight characters gives a
                                        ' partial string rather than an error, because Mid returns
                                        ' what is available.
                                        lstrDate = Mid(lstrTemp, 5, 2) & "/" & Mid(lstrTemp, 7, 2) & "/" & Mid(lstrTemp, 1, 4)
                                    Catch ex As Exception

                                    End Try
                                    .SetCellValue(cCol + 6, i + liRowCount, lstrDate)
                                Else
                                    ' If TryParse fails, ldteTemp is Date.MinValue, so an
                                    ' unreadable date shows as that date's short form.
                                    Dim ldteTemp As Date = Date.MinValue
                                    Date.TryParse(.ImportGetCellData(i, lstrColumnName).ToString, ldteTemp)
                                    .SetCellValue(cCol + 6, i + liRowCount, ldteTemp.ToShortDateString)
                                End If
                            Else
                                ' Imported data starts at grid column 6. Columns 1-4 hold the
                                ' file, district, year and month tags, and column 5 holds the
                                ' fixed-length line.
                                .SetCellValue(cCol + 6, i + liRowCount, .ImportGetCellData(i, lstrColumnName))
                            End If
                        Next cCol
                    Next i

                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds import row lngRow as a fixed-width text line from its typed cells, using the same
    ''' ColumnN order as the import setup.
    ''' </summary>
    Private Function CreateFixedLengthString(lngRow As Integer) As String
        Dim liRecordNum As Integer
        Dim cnt As Integer
        Dim lngColumnCount As Integer
        Dim lstrOutput As String

        For cnt = 0 To UBound(_FTRecords)
            ' Format001Mode selects layout "001", Format002Mode selects "002" and Format003Mode selects
            ' "003". Any other mode leaves liRecordNum at 0.
            If FormMode = ImportMode.Format001Mode Then
                If _FTRecords(cnt).FileID = "001" Then
                    liRecordNum = cnt
                    Exit For
                End If
            ElseIf FormMode = ImportMode.Format002Mode Then
                If _FTRecords(cnt).FileID = "002" Then
                    liRecordNum = cnt
                    Exit For
                End If
            ElseIf FormMode = ImportMode.Format003Mode Then
                If _FTRecords(cnt).FileID = "003" Then
                    liRecordNum = cnt
                    Exit For
                End If
            End If
        Next cnt
        'for this particular instance, we are going to add the rec id and fixed length column
        'at the front and back of each record line so the definition of the columns are
        'in excess of abit
        'now we define the number of columns by counting the ff layout for this file id
        lngColumnCount = -1
        'we define the output as 110 space characters for fixed length using export str column lengths
        lstrOutput = ""
        ' Any exception ends the field loop, and the line is returned as far as it was filled.
        ' Fields not yet written remain spaces.
        Try
            'this loop will handle output
            lstrOutput = lstrOutput.PadLeft(110, " "c)
            For cnt = 0 To UBound(_FFRecords)
                'dont want to count the rfu fields
                If _FFRecords(cnt).FieldID.Trim <> "RFU" Then
                    If _FTRecords(liRecordNum).FileID = _FFRecords(cnt).FileID Then
                        lngColumnCount += 1
                        'set the import column name
                        Dim lstrColumnName As String = "Column" + lngColumnCount.ToString
                        Dim lvarValue As Object = Convert.ToString(grdMain.ImportGetCellData(lngRow, lstrColumnName))
                        Dim lstrType As String = Mid(_FFRecords(cnt).DataType, 1, 1)
                        Select Case lstrType
                            Case "A"
                                ' The cell value arrives as text, empty for an empty cell.
                                ' Alphanumeric fields are right-padded with
                                ' spaces, e.g. "AB" in width 4 becomes "AB  ".
                                Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = TryCast(lvarValue, String).ToString.PadRight(CInt(_FFRecords(cnt).ColWidth), " "c)
                            Case "D"
                                If (Mid(_FFRecords(cnt).DataType, 2, 1)) = "T" Then
                                    ' A value that does not parse leaves the field as spaces.
                                    Dim ldteValue As Date = Date.MinValue
                                    Dim lblnParsed As Boolean = False
                                    Try
                                        lblnParsed = Date.TryParse(DirectCast(lvarValue, String), ldteValue)
                                    Catch ex As Exception

                                    End Try
                                    If lblnParsed = False Then
                                        Dim lstrStr As String = ""
                                        Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = lstrStr.PadRight(CInt(_FFRecords(cnt).ColWidth), " "c)
                                    Else
                                        'we need to put the date value back in to ccyymmdd format
                                        Dim lstrTemp As String = getCCYYMMDDStringFromDate(ldteValue)
                                        Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = lstrTemp
                                    End If
                                Else
                                    'this would be a money field
                                    'we want to add them to our output standard character set
                                    'money format
                                    'going to use temp values to set the value
                                    Dim lmoney As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxEditingControl
                                    lmoney.DisplayZeroWhenEmpty = False
                                    lmoney.DisplayDollarSign = False
                                    lmoney.DisplayCommas = False
                                    lmoney.MoneyPrecision = CInt(Mid(_FFRecords(cnt).DataType, 4, 1))
                                    lmoney.MaxAmount = 999999.99
                                    lmoney.MaxLength = 9
                                    lmoney.AllowNegativeNumbers = False
                                    lmoney.ClipText = lvarValue.ToString
                                    lmoney.UnformattedLength = CInt(_FFRecords(cnt).ColWidth)
                                    Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = lmoney.UnformattedValue
                                End If
                            Case "N"
                                ' Numeric fields are left-padded with zeros, e.g. "42" in width 5
                                ' becomes "00042".
                                Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = TryCast(lvarValue, String).ToString.PadLeft(CInt(_FFRecords(cnt).ColWidth), "0"c)
                            Case "S"
                                'this would be a money field
                                'we want to add them to our output standard character set
                                'money format
                                'going to use temp values to set the value
                                Dim lmoney As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxEditingControl
                                lmoney.DisplayZeroWhenEmpty = False
                                lmoney.DisplayDollarSign = False
                                lmoney.DisplayCommas = False
                                lmoney.MoneyPrecision = CInt(Mid(_FFRecords(cnt).DataType, 4, 1))
                                lmoney.MaxAmount = 999999.99
                                lmoney.MaxLength = 9
                                lmoney.AllowNegativeNumbers = False
                                lmoney.ClipText = lvarValue.ToString
                                lmoney.UnformattedLength = CInt(_FFRecords(cnt).ColWidth)
                                Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = lmoney.UnformattedValue
                            Case "Z"
                                'this would be a money field
                                'we want to add them to our output standard character set
                                'money format
                                'going to use temp values to set the value
                                Dim lmoney As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxEditingControl
                                lmoney.DisplayZeroWhenEmpty = False
                                lmoney.DisplayDollarSign = False
                                lmoney.DisplayCommas = False
                                lmoney.MoneyPrecision = CInt(Mid(_FFRecords(cnt).DataType, 4, 1))
                                lmoney.MaxAmount = 999999.99
                                lmoney.MaxLength = 9
                                lmoney.AllowNegativeNumbers = False
                                lmoney.ClipText = lvarValue.ToString
                                lmoney.UnformattedLength = CInt(_FFRecords(cnt).ColWidth)
                                Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = lmoney.UnformattedValue
                            Case Else
                                Mid$(lstrOutput, _FFRecords(cnt).StartCol, _FFRecords(cnt).ColWidth) = TryCast(lvarValue, String).ToString.PadRight(CInt(_FFRecords(cnt).ColWidth), " "c)
                        End Select
                    End If
                End If
            Next cnt
        Catch ex As Exception

        End Try
        'and return the value
        CreateFixedLengthString = lstrOutput
    End Function
    ''' <summary>
    ''' The district code is the first two characters of the selected text.
    ''' </summary>
    Private Function District() As String
        'return the value of the district selection
        District = Mid(qcboDistricts.Text, 1, 2)
    End Function
    Private Function Year() As String
        'return the string value of the YEAR
        Year = qtxtYear.Text.ToString
    End Function
    ''' <summary>
    ''' The month number is one-based from the list position.
    ''' </summary>
    Private Function Month() As String
        'return the string value of the month
        Month = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((qcboMonth.SelectedIndex + 1).ToString, 2, "0"c, False)
    End Function
    ''' <summary>
    ''' The month id is the first two characters of the selected text.
    ''' </summary>
    Private Function MonthID() As String
        'returns the fixed length month id
        MonthID = Mid(qcboMonthID.Text, 1, 2)
    End Function

End Class
