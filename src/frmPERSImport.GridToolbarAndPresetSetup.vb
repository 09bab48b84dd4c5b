Imports System.IO
Imports SolteZa.clsPERSConstants
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.PERPAY

Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form

#Region "Methods"
#Region "Grid/Toolbar/Buttons Formatting"
    ''' <summary>
    ''' Format the main gridview display based on the selected import requirement and populate the grid with the file field definition
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormatMainGrid()

        ' Columns 0 to 5 (Status, FileNo, District, Year, MonthID and the hidden File) always come
        ' first. The layout columns added further down therefore start at index 6.
        With grdMain
            .ClearGrid() 'remove all rows in grid

            If _firstTime Then 'setup column header
                .Columns.Add("Status", "Status")
                .Columns(0).HeaderText = "Status"
                .Columns(0).Width = 250
                .Columns(0).ReadOnly = True
                .Columns(0).Visible = True
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("FileNo", "FileNo")
                .Columns(1).HeaderText = "File No"
                .Columns(1).Width = 50
                .Columns(1).ReadOnly = True
                .Columns(1).Visible = True
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("District", "District")
                .Columns(2).HeaderText = "Dist"
                .Columns(2).Width = 50
                .Columns(2).ReadOnly = True
                .Columns(2).Visible = True
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("Year", "Year")
                .Columns(3).HeaderText = "Year"
                .Columns(3).Width = 50
                .Columns(3).ReadOnly = True
                .Columns(3).Visible = True
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("MonthID", "MonthID")
                .Columns(4).HeaderText = "Month ID"
                .Columns(4).Width = 50
                .Columns(4).ReadOnly = True
                .Columns(4).Visible = True
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("File", "File") 'This is a hidden columns for storing file information
                .Columns(5).HeaderText = "File"
                .Columns(5).Width = 50
                .Columns(5).ReadOnly = True
                .Columns(5).Visible = False
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                _firstTime = False
            Else
                ' Later calls go through SetUpColumns instead of adding Status, then add the other
                ' five columns again. The index-based settings below assume these land at indexes
                ' 1 to 5.
                .SetUpColumns(0, 1) 'set up the columns from index 0 to 1
                .Columns(0).HeaderText = "Status"
                .Columns(0).Width = 250
                .Columns(0).ReadOnly = True
                .Columns(0).Visible = True
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("FileNo", "FileNo")
                .Columns(1).HeaderText = "File No"
                .Columns(1).Width = 50
                .Columns(1).ReadOnly = True
                .Columns(1).Visible = True
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("District", "District")
                .Columns(2).HeaderText = "Dist"
                .Columns(2).Width = 50
                .Columns(2).ReadOnly = True
                .Columns(2).Visible = True
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("Year", "Year")
                .Columns(3).HeaderText = "Year"
                .Columns(3).Width = 50
                .Columns(3).ReadOnly = True
                .Columns(3).Visible = True
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("MonthID", "MonthID")
                .Columns(4).HeaderText = "Month ID"
                .Columns(4).Width = 50
                .Columns(4).ReadOnly = True
                .Columns(4).Visible = True
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("File", "File") 'This is a hidden columns for storing file information
                .Columns(5).HeaderText = "File"
                .Columns(5).Width = 50
                .Columns(5).ReadOnly = True
                .Columns(5).Visible = False
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            End If
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)  'setup grid font
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0) 'setup header font
            .Editable = True
            .ReadOnly = False
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' Cleared again after formatting, so no rows exist before the layout columns are
            ' added.
            .ClearGrid()
        End With

        'Populate the grid
        'Get all files requirement from the file file layout template
        If _FormMode = ImportMode.Format001Mode Then
            ' A failure while adding layout columns is swallowed, leaving whatever columns were
            ' added so far.
            Try
                ' With no field definitions, the grid keeps only the six fixed columns.
                If IsNothing(_FFRecords) Then Exit Sub

                Dim row_idx As Integer = 0

                ' If no template entry has file ID "001", row_idx stays 0 and the first entry's
                ' layout is used. The 002 and 003 searches below fall back the same way.
                For i As Integer = 0 To UBound(_FTRecords)
                    If FormMode = ImportMode.Format001Mode Then
                        If _FTRecords(i).FileID = "001" Then
                            row_idx = i 'get the index of 001 file in the template
                            Exit For
                        End If
                    End If
                Next

                'loop through array to add header columns
                Dim columnCount As Integer = -1
                For j As Integer = 0 To UBound(_FFRecords) 'Loop through all field definitions to add the grid header

                    'Construct the header row
                    If _FFRecords(j).FieldID.Trim <> "RFU" Then
                        If _FTRecords(row_idx).FileID = _FFRecords(j).FileID Then 'This is the correct layout file
                            ' columnCount counts only added columns, so names stay contiguous when
                            ' fields are skipped. With fields A, RFU, B the columns are Column0
                            ' for A and Column1 for B.
                            columnCount += 1
                            Dim columnName As String = "Column" & columnCount.ToString

                            With grdMain
                                .Columns.Add(columnName, columnName)
                                .Columns(columnName).HeaderText = _FFRecords(j).FieldDesc.Trim
                                .Columns(columnName).Width = 100
                                .Columns(columnName).ReadOnly = True
                                .Columns(columnName).Visible = True
                                .Columns(columnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                .Columns(columnName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            End With
                        End If
                    End If

                Next
            Catch ex As Exception

            End Try
        End If

        'Get file 002 requirement from the file file layout template
        If _FormMode = ImportMode.Format002Mode Then
            Try
                If IsNothing(_FFRecords) Then Exit Sub

                Dim row_idx As Integer = 0

                For i As Integer = 0 To UBound(_FTRecords)
                    If FormMode = ImportMode.Format002Mode Then
                        If _FTRecords(i).FileID = "002" Then
                            row_idx = i 'get index of file 002 in the template
                            Exit For
                        End If
                    End If
                Next

                'loop through array to add header columns 
                Dim columnCount As Integer = -1
                For j As Integer = 0 To UBound(_FFRecords) 'Loop through all field definitions to add the grid header

                    'Construct the header row
                    If _FTRecords(row_idx).FileID = _FFRecords(j).FileID Then 'This is the correct layout file
                        columnCount += 1
                        Dim columnName As String = "Column" & columnCount.ToString

                        'Add new columns and set column format for different type of validation requirements
                        With grdMain
                            .Columns.Add(columnName, columnName)
                            .Columns(columnName).HeaderText = _FFRecords(j).FieldDesc.Trim
                            .Columns(columnName).Width = 100
                            .Columns(columnName).ReadOnly = True
                            .Columns(columnName).Visible = True
                            .Columns(columnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Columns(columnName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End With
                    End If
                Next
            Catch ex As Exception

            End Try
        End If

        'Get file 003 requirement from the file file layout template
        If _FormMode = ImportMode.Format003Mode Then
            Try
                If IsNothing(_FFRecords) Then Exit Sub

                Dim row_idx As Integer = 0

                For i As Integer = 0 To UBound(_FTRecords)
                    If FormMode = ImportMode.Format003Mode Then
                        If _FTRecords(i).FileID = "003" Then
                            row_idx = i 'get index of file 003 in the template
                            Exit For
                        End If
                    End If
                Next

                'loop through array to add header columns
                Dim columnCount As Integer = -1
                For j As Integer = 0 To UBound(_FFRecords) 'Loop through all field definitions to add the grid header

                    'Construct the header row
                    If _FTRecords(row_idx).FileID = _FFRecords(j).FileID Then 'This is the correct layout file
                        columnCount += 1
                        Dim columnName As String = "Column" & columnCount.ToString

                        'Add new columns and set column format for different type of validation tehcnique
                        With grdMain
                            .Columns.Add(columnName, columnName)
                            .Columns(columnName).HeaderText = _FFRecords(j).FieldDesc.Trim
                            .Columns(columnName).Width = 100
                            .Columns(columnName).ReadOnly = True
                            .Columns(columnName).Visible = True
                            .Columns(columnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Columns(columnName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End With

                    End If
                Next
            Catch ex As Exception

            End Try
        End If


    End Sub
    ''' <summary>
    ''' Enable or disable buttons and menu items
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableDisableMenu()
        'Enable the bulk import buttons and menu
        tsbBulkImport.Enabled = True
        ' Import is enabled in every state, including after a save.
        tsmImportData.Enabled = True

        'after data varified, user cannot varify again and save button is enabled
        Try
            ' Exactly one type button is checked, matching the current mode. Verify is enabled
            ' only when the checked cell is non-empty and the data has not been saved.
            Select Case FormMode
                Case ImportMode.Format001Mode
                    tsbType001.Checked = True
                    tsbType002.Checked = False
                    tsbType003.Checked = False

                    'disable the varification botton if no data imported
                    If (grdMain.GetCellValue(2, 0)).ToString.Trim = String.Empty Then
                        tsmVerify.Enabled = False
                        tsbVerify.Enabled = False
                    Else
                        If _booDataSaved Then
                            tsmVerify.Enabled = False
                            tsbVerify.Enabled = False
                        Else 'enable the varification button
                            tsmVerify.Enabled = True
                            tsbVerify.Enabled = True
                        End If

                    End If
                Case ImportMode.Format002Mode
                    tsbType001.Checked = False
                    tsbType002.Checked = True
                    tsbType003.Checked = False

                    'disable the varification botton if no data imported
                    If (grdMain.GetCellValue(2, 0)).ToString.Trim = String.Empty Then
                        tsmVerify.Enabled = False
                        tsbVerify.Enabled = False
                    Else
                        If _booDataSaved Then
                            tsmVerify.Enabled = False
                            tsbVerify.Enabled = False
                        Else 'enable the varification button
                            tsmVerify.Enabled = True
                            tsbVerify.Enabled = True
                        End If

                    End If
                Case ImportMode.Format003Mode
                    tsbType001.Checked = False
                    tsbType002.Checked = False
                    tsbType003.Checked = True

                    'disable the varification botton if no data imported
                    If (grdMain.GetCellValue(2, 0)).ToString.Trim = String.Empty Then
                        tsmVerify.Enabled = False
                        tsbVerify.Enabled = False
                    Else
                        If _booDataSaved Then
                            tsmVerify.Enabled = False
                            tsbVerify.Enabled = False
                        Else 'enable the varification button
                            tsmVerify.Enabled = True
                            tsbVerify.Enabled = True
                        End If

                    End If
            End Select
        Catch ex As Exception
            ' If reading the cell fails, verify is disabled rather than left in its previous
            ' state.
            tsmVerify.Enabled = False
            tsbVerify.Enabled = False
        End Try


        ' Save and Save and Close follow only _booDataVerified, whatever the mode and whether the
        ' data was already saved.
        If _booDataVerified Then
            tsmSave.Enabled = True
            tsbSave.Enabled = True
            tsmSaveClose.Enabled = True
            tsbSaveClose.Enabled = True
        Else 'if the data is not verified, not allow users to press the save button
            tsmSave.Enabled = False
            tsbSave.Enabled = False
            tsmSaveClose.Enabled = False
            tsbSaveClose.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Display message on the status bar
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <remarks></remarks>
    Private Sub DisplayStatus(ByVal msg As String)
        tslStatus.Text = msg
    End Sub

    ''' <summary>
    ''' Setup menu icons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupMenuIcons()
        'setup Icon
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmSave.ToolTipText = "Save"
        tsmSave.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap, Image)

        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoFOLDERCLOSEDANDDISK24").ToBitmap, Image)

        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap, Image)

        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap, Image)

        tsmGridOutput.ToolTipText = "Grid Output"
        tsmGridOutput.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap, Image)

        tsmVerify.ToolTipText = "Verify Data"
        tsmVerify.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoCONFIG24").ToBitmap, Image)

        tsmImportData.ToolTipText = "Import Data"
        tsmImportData.Image = TELTANORGlobal.GetTELTANORIcon("icoQUICKADD24").ToBitmap

        tsmClearGrid.ToolTipText = "Clear Grid"
        tsmClearGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
    End Sub

    ''' <summary>
    ''' Setup toolbar icons and text
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupToolbar()
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap, Image)

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap, Image)

        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoFOLDERCLOSEDANDDISK24").ToBitmap, Image)

        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap, Image)

        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap, Image)

        tsbVerify.ToolTipText = "Verify Data"
        tsbVerify.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoCONFIG24").ToBitmap, Image)

        tsbBulkImport.ToolTipText = "Bulk Import"
        tsbBulkImport.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoQUICKADD24").ToBitmap, Image)

        tsbClearGrid.ToolTipText = "Clear Grid [F5]"
        tsbClearGrid.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap, Image)

        tsbTimesheet.ToolTipText = "Import Type"
        tsbTimesheet.Image = CType(TELTANORGlobal.GetTELTANORIcon("icoBALLON24").ToBitmap, Image)
    End Sub

    ''' <summary>
    ''' Update the form ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateFormCaption()

        Try

            Dim iMasterFile As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

            ' Starts as a district built with Nothing, so the Name check below still runs when the
            ' user's district is not in the dictionary. The title then shows the district number
            ' alone.
            Dim oDistrict As New TELTANORSystem.Databases.PERPAY.DISTRICT(Nothing)
            Dim sTitleText As String = TELTANORClass.UserDiNo

            If _DistrictsDictionary.ContainsKey(TELTANORClass.UserDiNo) Then
                iMasterFile = _DistrictsDictionary.Item(TELTANORClass.UserDiNo)
                ' The cast expects the dictionary entry to be a DISTRICT. Any other type throws,
                ' and the catch leaves the caption unchanged.
                oDistrict = CType(iMasterFile, TELTANORSystem.Databases.PERPAY.DISTRICT)

            End If

            If oDistrict.Name IsNot Nothing Then sTitleText &= " - " & oDistrict.Name

            Dim sFormID As String = String.Empty

            If Not IsNothing(_MyLinkNode) Then
                sFormID = Trim(_MyLinkNode.Description)
            End If

            ' While minimized, only the form ID is shown, without district or product name.
            If Me.WindowState <> FormWindowState.Minimized Then
                TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, sFormID, sTitleText, PROD_NAME)
            Else
                Me.Text = sFormID
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Setup the preset year and month if user does not enter them on the top panel
    ''' order of preset:
    ''' 1. preset from wdconfig 
    ''' 2. change status =O or R first then get the max month
    ''' 3. preset to the entered or current year and month 1
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupPresetDate(Optional ByVal StartFromUserEntry As Boolean = False)
        Dim monthMTransCtl As Integer = 0
        Dim userEnterYear As Integer = 0

        ' Any exception ends the preset silently, so the year and month controls may be left
        ' partly set.
        Try

            'Get default month from Wdconfig: suppose users do not enter anything on the top info panel 
            If ModGlobal._DefaultPERSMonth <> "" AndAlso ModGlobal._DefaultPERSYear <> "" Then
                qtxtYear.Text = ModGlobal._DefaultPERSYear
                ModGlobal.SetPERSActualMonth(qcboMonth, ModGlobal._DefaultPERSMonth)
                ModGlobal.SelectItemByString(qcboMonthID, ModGlobal._DefaultPERSMonth, 2)

                userEnterYear = _DefaultPERSYear
                monthMTransCtl = GetPERSActualMonth(ModGlobal._DefaultPERSMonth)

                Exit Sub
            End If

            'Get month when user did not enter on the info panel.
            Dim oMTransCtlParms = _MTransCtl.SearchMultipleParms
            oMTransCtlParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
            ' Only a four-character numeric entry counts as a typed year. Anything else searches
            ' the current calendar year.
            If IsNumeric(qtxtYear.Text) AndAlso qtxtYear.Text.Length = 4 Then
                oMTransCtlParms.Year = qtxtYear.Text
            Else
                oMTransCtlParms.Year = DateTime.Today.Year.ToString()
            End If

            ' Blanking month, status and all date ranges leaves retirement system and year as the
            ' only search criteria, so every month of that year is returned. The O/R status filter
            ' is applied in the loop below.
            oMTransCtlParms.Month = ""
            oMTransCtlParms.Status = ""
            oMTransCtlParms.DateOpenStartValue = Nothing
            oMTransCtlParms.DateOpenEndValue = Nothing
            oMTransCtlParms.DateClosedStartValue = Nothing
            oMTransCtlParms.DateClosedEndValue = Nothing
            oMTransCtlParms.DateReopenedStartValue = Nothing
            oMTransCtlParms.DateReopenedEndValue = Nothing
            _MTransCtl.SearchMultipleParms = oMTransCtlParms

            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
            ' The flag is set before the request is sent, so a completion that arrives during
            ' GetMultipleRecords still ends the wait loop below.
            _GettingData = True
            _MTransCtl.GetMultipleRecords(_MySocketProxy)
            ' Loop until done getting data...
            Do While _GettingData = True
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' _OriginalDic is read as the search result. If it has records but none with status O
            ' or R, maxActualMonth stays 0 and the month-1 default below is used.
            If _OriginalDic.Count > 0 Then 'get the max month from the mtctl
                Dim maxActualMonth As Integer = 0
                Dim maxStringMonth As Integer = 0
                For Each kvp As KeyValuePair(Of String, RETSYS.M_TRANS_CTL) In _OriginalDic
                    'Skip the processed month with status "P" or "C" or "which are not "R" or "O".
                    'We only find the month with status = O or R as the the current PERS month
                    If kvp.Value.MtcStatus <> "O" AndAlso kvp.Value.MtcStatus <> "R" Then
                        Continue For
                    End If

                    ' The first O or R record seeds both values. A later record replaces them only
                    ' when its actual month is greater, or equal with a greater raw report month.
                    If maxActualMonth = 0 Then
                        ' PadLeft turns a month such as 7 into "07", the two-character form also
                        ' passed to the combos below.
                        maxActualMonth = GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c))
                        ' CInt throws on a non-numeric report month, which ends the whole preset
                        ' through the catch.
                        maxStringMonth = CInt(kvp.Value.MtcRepMonth)
                    Else
                        If GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c)) > maxActualMonth _
                            OrElse (GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c)) = maxActualMonth _
                            AndAlso CInt(kvp.Value.MtcRepMonth) > maxStringMonth) Then
                            maxActualMonth = GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c))
                            maxStringMonth = CInt(kvp.Value.MtcRepMonth)
                        End If
                    End If
                Next

                If maxActualMonth > 0 Then
                    ' This is the year that was searched: the typed year when valid, otherwise the
                    ' current calendar year.
                    userEnterYear = CInt(oMTransCtlParms.Year)
                    monthMTransCtl = maxActualMonth

                    'set up year and month
                    qtxtYear.Text = userEnterYear.ToString
                    ModGlobal.SetPERSActualMonth(qcboMonth, maxActualMonth.ToString.PadLeft(2, "0"c))
                    ModGlobal.SelectItemByString(qcboMonthID, maxStringMonth.ToString.PadLeft(2, "0"c), 2)

                    Exit Sub
                End If
            End If

            'If users enter preset year
            If IsNumeric(qtxtYear.Text) AndAlso qtxtYear.Text.Length = 4 Then
                userEnterYear = qtxtYear.Text
            Else 'set year to current teltanor year
                userEnterYear = getFullYear(TELTANORClass.UserYear)
                qtxtYear.Text = userEnterYear.ToString
            End If

            ' With no configured preset and no control records, month 1 is preset for both the
            ' actual month and the month ID.
            monthMTransCtl = 1 'default to month 1
            qtxtYear.Text = userEnterYear.ToString 'keep user entered year
            ModGlobal.SetPERSActualMonth(qcboMonth, monthMTransCtl.ToString.PadLeft(2, "0"c))
            ModGlobal.SelectItemByString(qcboMonthID, monthMTransCtl.ToString.PadLeft(2, "0"c), 2)

        Catch ex As Exception

        End Try

    End Sub

#End Region


#End Region

End Class
