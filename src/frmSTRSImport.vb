Imports QSSSystem
Imports QSSSystem.QSSNetBase
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI.Controls
Imports QSSSystem.GUI.Controls.QSSGridNET
Imports QSSSystem.Databases.PERPAY
Imports QSSSystem.QSSNetBase.MetadataHelper
Imports QSSSystem.Databases.GLDSYS
Imports QSSSystem.Databases

Public Class frmSTRSImport

#Region "Variables/Properties"

#Region "Variables"
    Private _firstTime As Boolean = True
    Private _booDataVerified As Boolean = False
    Private _booDataSaved As Boolean = False
    Private WithEvents inpMain As New QSSInstaPrint
    Private _FilePathTemp As String
#End Region

#Region "Form Properties"
    ''' <summary>
    ''' User's current rights to this Form.
    ''' </summary>
    ''' <value>The value passed in from the current Link Node.</value>
    ''' <returns>The user Rights</returns>
    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            ' ******************************************************************
            ' The value is passed from the ModGlobal.Proc_Task_Selected procedure.
            ' It is used to determine whether or not user has rights for this Form
            ' ******************************************************************
            _MyLinkNode = value
        End Set
    End Property

    Private _FormMode As ImportMode
    Private Property FormMode() As ImportMode
        Get
            Return _FormMode
        End Get
        Set(ByVal value As ImportMode)
            ' The setter rebuilds the caption and the grid every time it is assigned, even with
            ' the same value, and any rows in the grid are cleared.
            _FormMode = value
            Try
                UpdateFormCaption()
                FormatMainGrid()
            Catch ex As Exception
            End Try
        End Set
    End Property
#End Region
#End Region

#Region "Form/Control Events"
    ''' <summary>
    '''  Handles Form Resize Event
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub frmSTRSImport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        UpdateFormCaption()
    End Sub

    ''' <summary>
    ''' Handles the form load format event
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    ''' <remarks></remarks>
    Private Sub frmSTRSImport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Load dropdowns
        ModGlobal.LoadSTRSMonthCombo(qcboMonth)
        ModGlobal.LoadDistrictDropdown(qcboDistricts, False, False)

        'Update Form title to have Agency and District title
        UpdateFormCaption()

        'Load the Metadata that will give you information how to define the ACART format file
        LoadMetadata()

        'Change all DatePickers to automatically have no value.
        ModGlobal.ChangeDatePickerStyle(Me, QSSDatePickerStyle.CustomFormatBlank)

        'Set up the form's buttons and menus
        SetupMenuIcons()

        'Set up the toolbar for the form
        SetupToolbar()

        'Set the statusstrip behind the toolbar
        Me.ssStatus.BringToFront()

        'set the grid filesavelocation to the users temp directory
        Me.grdMain.FileSaveLocation = QSSGlobal.QSSPathDataQCCUser & "\temp\"

        'Set initial form mode
        FormMode = ImportMode.Format001Mode
        EnableDisableMenu()

        'Make sure temporary directory is set
        If _FilePathTemp = vbNullString Then
            _FilePathTemp = QSSGlobal.QSSPathDataQCCUser & "\temp\"
        End If

        '======================================================================
        'PRESET DATA FROM STRS MANUAL ENTRY SCREEN
        Try
            'Set preset data if found
            Dim ystDate As Date = _STRSPresetDate
            Dim datYear As Integer = ystDate.Year
            Dim datMonth As Integer = ystDate.Month
            ' A preset date from the manual entry screen takes priority over today's date.
            If Not ModGlobal.IsZeroDate(ystDate) Then
                'Set the month, using the preset date since the date was valid
                qcboMonth.SelectedIndex = datMonth - 1
            Else
                'Set the month based on today's date (July reports prior year, if < July, use current year
                ystDate = Today
                datYear = ystDate.Year
                datMonth = ystDate.Month
                If datMonth >= 7 Then
                    datYear = datYear + 1
                    datMonth = datMonth - 6
                Else
                    datMonth = datMonth + 6
                End If
                qcboMonth.SelectedIndex = datMonth - 1
            End If
            'Regardless of how the month was selected, load the correct year based on the month
            Call ModGlobal.LoadYearCombo(qcboYear, datYear)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles the form load format event
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    ''' <remarks></remarks>
    Private Sub frmSTRSImport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Give the form focus
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Displays Help
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsmHelpSTRS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmHelpSTRS.Click
        Try
            ' The help window writes to the user's temp folder unless a location is already set.
            If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then
                inpMain.FileSaveLocation = _FilePathTemp
            End If

            inpMain.SetDefaultFontSize = New System.Drawing.Font("Courier New", 10)
            inpMain.SetFormWidth = 900

            'Clear help and display latest data
            inpMain.ClearText()
            If IsNothing(_FHRecords) Then Return
            ' Only help lines for file "001" are shown.
            For i As Integer = 0 To UBound(_FHRecords)
                If _FHRecords(i).FileID = "001" Then
                    'Found the line, so Add it.
                    inpMain.AddLine(_FHRecords(i).HelpText, 0)
                End If
            Next
            inpMain.ShowInstaPrint(False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Updates district name when district number is selected.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub qcbDistricts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcboDistricts.SelectedIndexChanged
        'Set the district name in the form
        Try
            qlDiName.Text = ""
            qlDiName.Text = ModGlobal.GetDistrictName(qcboDistricts.Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ajust the monthID for supplementals, since supplemental runs should default to only supplemental IDs.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qcboMonth.SelectedIndexChanged
        Try
            Dim intCurrentMonth As Integer = qcboMonthID.SelectedIndex
            If intCurrentMonth < 0 Then
                intCurrentMonth = 0
            End If

            'Ajust the monthID for supplementals, since supplemental runs should default to only supplemental IDs
            Call ModGlobal.LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            ' For month positions below 13, a month ID position above 6 falls back to the first
            ' entry. A negative position is treated as 0.
            If qcboMonth.SelectedIndex < 13 Then
                If intCurrentMonth > 6 Then
                    intCurrentMonth = 0
                End If
            End If

            qcboMonthID.SelectedIndex = intCurrentMonth
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears all data from screen.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsmClearGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClearGrid.Click, tsmClearGrid.Click
        ' Application.DoEvents in the server wait loops still delivers clicks. The wait cursor
        ' therefore also stops a second command from starting while one is pending.
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                'Clear the grid and cacular screen data
                grdMain.ClearGrid()
                ' The file number restarts with an empty grid, so set grouping starts again at
                ' "0001".
                _FileNumber = 0
                _booDataVerified = False
                _booDataSaved = False
                EnableDisableMenu()
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Process the Save ' 
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsmSave.Click
        ' ******************************************************************
        ' Save
        ' ******************************************************************
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                SaveData()
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Process the SaveAndClose ' 
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        ' ******************************************************************
        ' Save and Close
        ' ******************************************************************
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                If SaveData() = True Then Close()
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Event triggered when the user selects the tsbClose button.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    ''' <remarks></remarks>
    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click, tsmClose.Click
        ' ******************************************************************
        ' Close
        ' ******************************************************************
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                ' _booDataVerified is cleared after a save, so this prompt appears only for
                ' verified data that has not yet been saved.
                If _booDataVerified = True Then
                    Dim YesNoCancel As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    ' Cancel, or a failed save, keeps the form open.
                    If YesNoCancel = DialogResult.Cancel Then
                        Exit Sub
                    ElseIf YesNoCancel = DialogResult.Yes Then
                        Dim blnResult As Boolean = SaveData()
                        If blnResult = False Then
                            Exit Sub
                        End If
                    End If
                End If
                Close()
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Event triggered when the user selects the tsbPrint button.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                QSSFormPrinter.PrintForm(Me, True, True)
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Event triggered when the user selects the tsbGridOutput button.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsbGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                grdMain.OutputGrid()
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Event triggered when the user selects the tsbBulkImport button.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsbBulkImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImportData.Click, tsbBulkImport.Click
        ' ******************************************************************
        ' Bulk Import
        ' ******************************************************************
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                BulkImport()
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Event triggered when the user selects the tsbVerify button.
    ''' </summary>
    ''' <param name="sender">The object sending the event.</param>
    ''' <param name="e">The system event arguments.</param>
    Private Sub tsbVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbVerify.Click, tsmVerify.Click
        If Not Cursor = Cursors.WaitCursor Then
            Try
                Cursor = Cursors.WaitCursor
                VerifyData()
                ' The status bar is cleared after verification. Per-row results are shown in the
                ' Status column.
                Me.DisplayStatus(Nothing)
            Catch ex As Exception
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "General Functions"
    ''' <summary>
    ''' Save current data
    ''' </summary>
    ''' <remarks>Calls the saving function based on the current mode</remarks>
    Private Function SaveData() As Boolean
        Dim blnResult As Boolean = False
        Me.Enabled = False
        Me.DisplayStatus("Saving data...")

        ' The result is the inverse of the server error flag. It is True when no error was
        ' flagged, including when there was nothing to save.
        If FormMode = ImportMode.Format001Mode Then
            blnResult = Not SaveFormat001()
        End If
        ' Verify is disabled and save must be re-earned by verifying again. These flags are set
        ' the same way whether or not the server reported an error.
        _booDataVerified = False
        _booDataSaved = True

        Me.Enabled = True
        Me.DisplayStatus("")
        EnableDisableMenu()
        Return blnResult
    End Function

    ''' <summary>
    ''' Save current data
    ''' </summary>
    ''' <remarks>Saves data for Format001 only</remarks>
    Private Function SaveFormat001() As Boolean
        Dim blnResult As Boolean
        'Check if there are records to save.
        If Not IsNothing(_UpdateRecords) Then
            For iTelCounter As Integer = 0 To UBound(_UpdateRecords)
                SaveRecordSet(_UpdateRecords(iTelCounter))
            Next
            ' The shared error flag is read after all sets have been sent, so it covers every
            ' chunk of every set.
            blnResult = _BooServerError
        End If
        Return blnResult
    End Function

    Private Sub SaveRecordSet(ByRef holdRecordSet As UpdateSet)
        Dim strUpdateSets() As UpdateSet = Nothing
        Dim iUpdateSetCnt As Integer = -1
        Dim iLines As Integer = 60 'Initial condition to create new UpdateSet
        For iRec As Integer = 0 To UBound(holdRecordSet.LinesToUpdate)
            iLines += 1
            ' Each chunk holds at most 60 lines (indexes 0 to 59). iLines starts at 60, so the
            ' first record always opens a chunk. For example, 130 lines go out as chunks of 60, 60
            ' and 10.
            If iLines > 59 Then
                'New UpdateSet
                iUpdateSetCnt += 1
                ReDim Preserve strUpdateSets(iUpdateSetCnt)
                strUpdateSets(iUpdateSetCnt) = New UpdateSet
                strUpdateSets(iUpdateSetCnt).District = holdRecordSet.District
                strUpdateSets(iUpdateSetCnt).MonthID = holdRecordSet.MonthID
                strUpdateSets(iUpdateSetCnt).ReportTitle = holdRecordSet.ReportTitle
                strUpdateSets(iUpdateSetCnt).Year = holdRecordSet.Year
                iLines = 0
            End If
            'Add new line to Updatset
            ReDim Preserve strUpdateSets(iUpdateSetCnt).LinesToUpdate(iLines)
            With strUpdateSets(iUpdateSetCnt).LinesToUpdate(iLines)
                .LineData = holdRecordSet.LinesToUpdate(iRec).LineData
                .GridRow = holdRecordSet.LinesToUpdate(iRec).GridRow
                .ErrorMessage = holdRecordSet.LinesToUpdate(iRec).ErrorMessage
            End With
        Next
        _JobNumber = ""
        ' The continuation flag tells the server where a chunk sits in the set: "X" for a set that
        ' fits in one chunk, "F" for the first, "C" for the middle ones and "L" for the last. For
        ' the 130-line example the flags are F, C, L.
        For iUpdset As Integer = 0 To UBound(strUpdateSets)
            If strUpdateSets.Length = 1 Then
                CallServerForRecords(strUpdateSets(iUpdset), True, "X")
            ElseIf iUpdset = 0 Then
                'Process first recordset
                CallServerForRecords(strUpdateSets(iUpdset), True, "F")
            ElseIf iUpdset = UBound(strUpdateSets) Then
                'Last line of multiple record processing
                CallServerForRecords(strUpdateSets(iUpdset), True, "L")
            Else
                'Continued line for multiple record processing - Not the first or last set
                CallServerForRecords(strUpdateSets(iUpdset), True, "C")
            End If
        Next
        'Load the server data back in the the grid.
        If _BooServerError Then Return
        For iUpdset As Integer = 0 To UBound(strUpdateSets)
            For iRow As Integer = 0 To UBound(strUpdateSets(iUpdset).LinesToUpdate)
                ' Each row is stamped with the job number held after the last chunk of the set.
                grdMain.SetCellValue(0, strUpdateSets(iUpdset).LinesToUpdate(iRow).GridRow, "Saved, Job Number: " & _JobNumber)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Verify data using the current data format/table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VerifyData()
        If FormMode = ImportMode.Format001Mode Then
            VerifyFormat001()
        End If
        EnableDisableMenu()
    End Sub

    ''' <summary>
    ''' Verify data using the current data format/table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VerifyFormat001()
        ' ******************************************************************
        ' Update Grid data array with ValidationData
        ' ******************************************************************
        _UpdateRecords = Nothing
        _booDataVerified = False
        ' The error flag is reset here. A save later runs only if verification finished with it
        ' still False.
        _BooServerError = False
        Dim iSetNum As Integer = -1
        Dim iSeq As Integer = -1
        Dim strCurrentReference As String = ""
        ' Rows are grouped by consecutive file number (column 1). A new set starts whenever the
        ' value differs from the row above, so each import file becomes one set. For example, rows
        ' 0001, 0001, 0002 make two sets.
        For iRow As Integer = 0 To Me.grdMain.RowCount - 1
            Dim currentReference As String = Me.grdMain.GetCellValue(1, iRow).ToString.Trim
            If strCurrentReference <> currentReference Then
                'New line of data, so increment counter
                strCurrentReference = currentReference
                iSetNum += 1
                iSeq = -1
                'UpDATE Grid data array with VALIDATIONdata RECORDs
                ReDim Preserve _UpdateRecords(iSetNum)
                _UpdateRecords(iSetNum) = New UpdateSet
            End If
            iSeq += 1
            With _UpdateRecords(iSetNum)
                ' District, year and month ID come from the first row of each set only. The report
                ' title is read from the text box at verify time, not at import time.
                If iSeq = 0 Then
                    'If iSeq is 0, this is the first LinesToUpdate, so set some date to each of the 60 lines:
                    .District = Me.grdMain.GetCellValue(2, iRow).ToString
                    .Year = Me.grdMain.GetCellValue(3, iRow).ToString
                    .MonthID = Me.grdMain.GetCellValue(4, iRow).ToString
                    .ReportTitle = qtbReportTitle.Text.ToString
                End If
                ReDim Preserve .LinesToUpdate(iSeq)
                .LinesToUpdate(iSeq) = New UpdateLines
                .LinesToUpdate(iSeq).ErrorMessage = ""
                .LinesToUpdate(iSeq).GridRow = iRow
                .LinesToUpdate(iSeq).LineData = Me.grdMain.GetCellValue(5, iRow).ToString
            End With
        Next iRow
        ' A grid with no rows leaves _UpdateRecords Nothing, so no server call is made and save
        ' stays disabled.
        If Not IsNothing(_UpdateRecords) Then
            For i As Integer = 0 To UBound(_UpdateRecords)
                VerifyRecordSet(_UpdateRecords(i))
            Next
            ' Save is allowed only when no set in the whole grid came back with an error.
            If _BooServerError = True Then
            Else
                'Allow data to be saved.
                _booDataVerified = True
            End If
        End If
    End Sub


    Private Sub VerifyRecordSet(ByRef holdRecordSet As UpdateSet)
        Dim strUpdateSets() As UpdateSet = Nothing
        Dim iUpdateSetCnt As Integer = -1
        Dim iLines As Integer = 60 'Initial condition to create new UpdateSet
        For iRec As Integer = 0 To UBound(holdRecordSet.LinesToUpdate)
            iLines += 1
            ' This uses the same 60-line chunking as SaveRecordSet, so verification and save send
            ' identical chunk boundaries and flags for the same set.
            If iLines > 59 Then
                'New UpdateSet
                iUpdateSetCnt += 1
                ReDim Preserve strUpdateSets(iUpdateSetCnt)
                strUpdateSets(iUpdateSetCnt) = New UpdateSet
                strUpdateSets(iUpdateSetCnt).District = holdRecordSet.District
                strUpdateSets(iUpdateSetCnt).MonthID = holdRecordSet.MonthID
                strUpdateSets(iUpdateSetCnt).ReportTitle = holdRecordSet.ReportTitle
                strUpdateSets(iUpdateSetCnt).Year = holdRecordSet.Year
                iLines = 0
            End If
            'Add new line to Updatset
            ReDim Preserve strUpdateSets(iUpdateSetCnt).LinesToUpdate(iLines)
            With strUpdateSets(iUpdateSetCnt).LinesToUpdate(iLines)
                .LineData = holdRecordSet.LinesToUpdate(iRec).LineData
                .GridRow = holdRecordSet.LinesToUpdate(iRec).GridRow
                .ErrorMessage = holdRecordSet.LinesToUpdate(iRec).ErrorMessage
            End With
        Next

        'Call the server with updateset to verify
        For iUpdset As Integer = 0 To UBound(strUpdateSets)
            If strUpdateSets.Length = 1 Then
                CallServerForRecords(strUpdateSets(iUpdset), False, "X")
            ElseIf iUpdset = 0 Then
                'Process first recordset
                CallServerForRecords(strUpdateSets(iUpdset), False, "F")
            ElseIf iUpdset = UBound(strUpdateSets) Then
                'Last line of multiple record processing
                CallServerForRecords(strUpdateSets(iUpdset), False, "L")
            Else
                'Continued line for multiple record processing - Not the first or last set
                CallServerForRecords(strUpdateSets(iUpdset), False, "C")
            End If
            'Load the server data back in the the grid.
            If Not IsNothing(_ValidatedRecords) Then
                For iVal As Integer = 0 To UBound(_ValidatedRecords)
                    strUpdateSets(iUpdset).LinesToUpdate(iVal).ErrorMessage = _ValidatedRecords(iVal).ErrorMessage
                Next
            End If
        Next

        For iUpdset As Integer = 0 To UBound(strUpdateSets)
            For iRow As Integer = 0 To UBound(strUpdateSets(iUpdset).LinesToUpdate)
                Me.grdMain.SetCellValue(0, strUpdateSets(iUpdset).LinesToUpdate(iRow).GridRow, strUpdateSets(iUpdset).LinesToUpdate(iRow).ErrorMessage)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Import data using the current data format/table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BulkImport()
        _booDataVerified = False
        _booDataSaved = False
        If FormMode = ImportMode.Format001Mode Then
            BulkImportFormat001()
        End If
        EnableDisableMenu()
    End Sub

    ''' <summary>
    ''' Bulk Import data for Format001 only
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BulkImportFormat001()
        ' ******************************************************************
        ' Open Import Fixed Length File Form
        ' ******************************************************************
        If IsNothing(_FFRecords) Then Return
        'Find the row for the current file type from the File Filer
        Dim iParentRow As Integer = 0
        For iTelCounter As Integer = 0 To UBound(_FTRecords)
            If FormMode = ImportMode.Format001Mode Then
                If _FTRecords(iTelCounter).FileID = "001" Then
                    iParentRow = iTelCounter
                    Exit For
                End If
            End If
        Next 'iTelCounter
        'Determine the number of detail records on the file
        Dim iColumnCounter As Integer = 0
        For iTelCounter As Integer = 0 To UBound(_FFRecords)
            ' FILLER and FILLER2 fields are never imported or shown. The column count, the grid
            ' columns and the fixed-length rebuild all skip them in the same order, so ColumnN
            ' means the same field everywhere.
            If _FFRecords(iTelCounter).FieldID.Trim <> "FILLER" AndAlso _FFRecords(iTelCounter).FieldID.Trim <> "FILLER2" Then
                If _FTRecords(iParentRow).FileID = _FFRecords(iTelCounter).FileID Then
                    iColumnCounter += 1
                End If
            End If
        Next 'iTelCounter
        Dim iPosCount As Integer = -1
        Dim strColDataTypes(iColumnCounter) As String
        With grdMain
            .ImportAllowFixedLengthFile = True
            .ImportColumns = iColumnCounter
            .ImportReturnFixedLengthFileRow = True
            For iTelCounter As Integer = 0 To UBound(_FFRecords)
                If _FTRecords(iParentRow).FileID = _FFRecords(iTelCounter).FileID Then
                    If _FFRecords(iTelCounter).FieldID.Trim <> "FILLER" AndAlso _FFRecords(iTelCounter).FieldID.Trim <> "FILLER2" Then
                        iPosCount += 1
                        strColDataTypes(iPosCount) = _FFRecords(iTelCounter).DataType
                        ' The RECTYPE field doubles as a row filter, so only records whose RECTYPE
                        ' is "L" are imported.
                        If _FFRecords(iTelCounter).FieldID.Trim = "RECTYPE" Then
                            'Filter out detail records
                            .ImportFixedLengthFileFilterCol = iPosCount
                            .ImportFixedLengthFileFilter = "L"
                        End If
                        Dim strColumnDataName As String = "Column" & iPosCount.ToString
                        .ImportColumnDataName(iPosCount) = strColumnDataName
                        'Determine the data type based on the Meta data
                        Select Case Mid(_FFRecords(iTelCounter).DataType, 1, 1)
                            Case "A"
                                .ImportColumnType(iPosCount) = QSSGridNET.ColumnImportType.qColumnImportTypeText
                            Case "D"
                                If Mid(_FFRecords(iTelCounter).DataType, 2, 1) = "T" Then
                                    .ImportColumnType(iPosCount) = QSSGridNET.ColumnImportType.qColumnImportTypeText
                                Else
                                    .ImportColumnType(iPosCount) = QSSGridNET.ColumnImportType.qColumnImportTypeDecimal
                                    .ImportColumnFixedNumberOfDecimals(iPosCount) = CInt(Mid(_FFRecords(iTelCounter).DataType, 4, 1))
                                End If
                            Case "N"
                                .ImportColumnType(iPosCount) = QSSGridNET.ColumnImportType.qColumnImportTypeText
                            Case "Z"
                                .ImportColumnType(iPosCount) = QSSGridNET.ColumnImportType.qColumnImportTypeDecimal
                                .ImportColumnFixedNumberOfDecimals(iPosCount) = CInt(Mid(_FFRecords(iTelCounter).DataType, 4, 1))
                            Case Else
                                .ImportColumnType(iPosCount) = QSSGridNET.ColumnImportType.qColumnImportTypeText
                        End Select
                        .ImportColumnHeader(iPosCount) = _FFRecords(iTelCounter).FieldDesc.Trim
                        .ImportColumnRequired(iPosCount) = False
                        If Mid(_FFRecords(iTelCounter).DataType, 1, 2) = "DT" Then
                            .ImportColumnMaxLen(iPosCount) = 25
                        Else
                            .ImportColumnMaxLen(iPosCount) = CInt(_FFRecords(iTelCounter).ColWidth)
                            ' Decimal types may be one character longer than the field width in
                            ' the file.
                            If Mid(_FFRecords(iTelCounter).DataType, 1, 1) = "Z" OrElse Mid(_FFRecords(iTelCounter).DataType, 1, 1) = "D" Then
                                .ImportColumnMaxLen(iPosCount) += 1
                            End If
                        End If
                        ' The fixed-length position and size come straight from the metadata start
                        ' column and width, so both are 1-based character counts.
                        .ImportColumnFixedLengthSize(iPosCount) = CInt(_FFRecords(iTelCounter).ColWidth)
                        .ImportColumnFixedLengthPosition(iPosCount) = CInt(_FFRecords(iTelCounter).StartCol)
                    End If
                End If
            Next 'iTelCounter
        End With

        If grdMain.ImportUserData Then
            'Loop through each row of the import and set the ReculdType, account, class code
            _FileNumber += 1
            Dim iRowStart As Integer = 0
            Try
                ' Imported rows are appended after the rows already in the grid, so several files
                ' can be loaded before verifying.
                iRowStart = grdMain.RowCount
            Catch ex As Exception
            End Try
            For iTelCounter As Integer = 0 To grdMain.ImportRows - 1
                grdMain.AddRow()
                ' The zero-padded file number (e.g. 1 becomes "0001") is what VerifyFormat001
                ' later uses to group rows into sets.
                grdMain.SetCellValue(1, (iTelCounter + iRowStart), _FileNumber.ToString.PadLeft(4, "0"c))
                grdMain.SetCellValue(2, (iTelCounter + iRowStart), District())
                grdMain.SetCellValue(3, (iTelCounter + iRowStart), Year())
                grdMain.SetCellValue(4, (iTelCounter + iRowStart), MonthID())
                ' Column 5 is hidden and holds the fixed-length line sent to the server. It is
                ' either the raw filtered record from the grid or a line rebuilt from the parsed
                ' columns.
                If grdMain.ImportDataTable.Columns.Contains("FilterRecordColumn") Then
                    grdMain.SetCellValue(5, (iTelCounter + iRowStart), grdMain.ImportGetCellData(iTelCounter, "FilterRecordColumn"))
                Else
                    grdMain.SetCellValue(5, (iTelCounter + iRowStart), CreateFixedLengthString(iTelCounter))
                End If
                For iColTelCounter As Integer = 0 To grdMain.ImportColumns - 1
                    Dim strColHeader As String = "Column" & iColTelCounter.ToString
                    Select Case strColDataTypes(iColTelCounter).Trim
                        Case "DT"
                            If grdMain.ImportDataTable.Columns.Contains("FilterRecordColumn") Then
                                Dim d As String = grdMain.ImportGetCellData(iTelCounter, strColHeader).ToString
                                Dim sDate As String = ""
                                Try
                                    ' Raw CCYYMMDD text is shown as MM/DD/CCYY, e.g. "20250315"
                                    ' becomes "03/15/2025".
                                    sDate = Mid(d, 5, 2) & "/" & Mid(d, 7, 2) & "/" & Mid(d, 1, 4)
                                Catch ex As Exception
                                End Try
                                ' Parsed fields start at grid column 6, after Status, File No,
                                ' Dist, Year, Month ID and the hidden line.
                                grdMain.SetCellValue((iColTelCounter + 5 + 1), (iTelCounter + iRowStart), sDate)
                            Else
                                Dim dt As DateTime = Nothing
                                ' When the parse fails, the cell is left blank.
                                If DateTime.TryParse(grdMain.ImportGetCellData(iTelCounter, strColHeader).ToString, dt) Then
                                    grdMain.SetCellValue((iColTelCounter + 5 + 1), (iTelCounter + iRowStart), dt.ToShortDateString)
                                End If
                            End If
                        Case Else
                            grdMain.SetCellValue((iColTelCounter + 5 + 1), (iTelCounter + iRowStart), grdMain.ImportGetCellData(iTelCounter, strColHeader))
                    End Select
                Next iColTelCounter
            Next iTelCounter
        End If
    End Sub

    ''' <summary>
    ''' Creates the Transactions with a records from the ACART format file
    ''' </summary>
    ''' <param name="lngRow">The current row to convert into a fixed length string</param>
    ''' <returns>The fixed length string for the current grid reccord</returns>
    ''' <remarks></remarks>
    Private Function CreateFixedLengthString(ByVal lngRow As Integer) As String
        Dim iParentRow As Integer = 0
        For iTelCounter As Integer = 0 To UBound(_FTRecords)
            If FormMode = ImportMode.Format001Mode Then
                If _FTRecords(iTelCounter).FileID = "001" Then
                    iParentRow = iTelCounter
                    Exit For
                End If
            End If
        Next 'iTelCounter
        'Determine the number of detail records on the file
        Dim iColumnCounter As Integer = -1
        Dim strHolder As String = ""
        Try
            'Create a 110 character string filled entirely by spaces
            strHolder = strHolder.PadLeft(110, " ")
            For iTelCounter As Integer = 0 To UBound(_FFRecords)
                If _FTRecords(iParentRow).FileID = _FFRecords(iTelCounter).FileID Then
                    If _FFRecords(iTelCounter).FieldID.Trim <> "FILLER" AndAlso _FFRecords(iTelCounter).FieldID.Trim <> "FILLER2" Then

                        iColumnCounter += 1
                        Dim strColHeader As String = "Column" & iColumnCounter.ToString
                        Dim vntDataGridValue As Object = grdMain.ImportGetCellData(lngRow, strColHeader)

                        'Determine the data type based on the Meta data
                        Select Case Mid(_FFRecords(iTelCounter).DataType, 1, 1)
                            Case "A"
                                ' Alphanumeric fields are left-justified and space-filled.
                                Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = TryCast(vntDataGridValue, String).ToString.PadRight(CInt(_FFRecords(iTelCounter).ColWidth), " ")
                            Case "D"
                                If Mid(_FFRecords(iTelCounter).DataType, 2, 1) = "T" Then
                                    Dim d As DateTime = Nothing
                                    Dim booParsed As Boolean = False
                                    Try
                                        booParsed = DateTime.TryParse(DirectCast(vntDataGridValue, String), d)
                                    Catch ex As Exception
                                    End Try
                                    If Not booParsed Then
                                        Dim strTemp = ""
                                        Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = strTemp.PadRight(CInt(_FFRecords(iTelCounter).ColWidth), " ")
                                    Else
                                        ' Dates are written as CCYYMMDD.
                                        Dim sDate As String = ModGlobal.getCCYYMMDDStringFromDate(d)
                                        Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = sDate
                                    End If
                                Else
                                    Dim strValue As String = DirectCast(New QSSMoneyTextBoxEditingControl() With {.DisplayZeroWhenEmpty = False, .DisplayDollarSign = False, .DisplayCommas = False, .MoneyPrecision = CInt(Mid(_FFRecords(iTelCounter).DataType, 4, 1)), .MaxAmount = 999999.99, .MaxLength = 9, .AllowNegativeNumbers = False, .ClipText = vntDataGridValue.ToString, .UnformattedLength = CInt(_FFRecords(iTelCounter).ColWidth)}, QSSMoneyTextBoxControl).UnformattedValue
                                    Try
                                        ' A negative amount keeps its sign in the first character
                                        ' of the field. Any other minus inside the digits is
                                        ' turned into a zero first.
                                        If strValue.Contains("-") Then
                                            strValue = strValue.Replace("-", "0")
                                            Mid(strValue, 1, 1) = "-"
                                        ElseIf _FFRecords(iTelCounter).FieldID.Trim = "RGROSS" OrElse _FFRecords(iTelCounter).FieldID.Trim = "CONAMT" OrElse _FFRecords(iTelCounter).FieldID.Trim = "BOCONTAMT" Then
                                            Mid(strValue, 1, 1) = "+"
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = strValue
                                End If
                            Case "N"
                                ' Numeric fields are right-justified and zero-filled, e.g. "42" in
                                ' a 5-wide field becomes "00042".
                                Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = TryCast(vntDataGridValue, String).ToString.PadLeft(CInt(_FFRecords(iTelCounter).ColWidth), "0"c)
                            Case "Z"
                                Dim strValue As String = DirectCast(New QSSMoneyTextBoxEditingControl() With {.DisplayZeroWhenEmpty = False, .DisplayDollarSign = False, .DisplayCommas = False, .MoneyPrecision = CInt(Mid(_FFRecords(iTelCounter).DataType, 4, 1)), .MaxAmount = 999999.99, .MaxLength = 9, .AllowNegativeNumbers = False, .ClipText = vntDataGridValue.ToString, .UnformattedLength = CInt(_FFRecords(iTelCounter).ColWidth)}, QSSMoneyTextBoxControl).UnformattedValue
                                Try
                                    If strValue.Contains("-") Then
                                        strValue = strValue.Replace("-", "0")
                                        Mid(strValue, 1, 1) = "-"
                                    ElseIf _FFRecords(iTelCounter).FieldID.Trim = "RGROSS" OrElse _FFRecords(iTelCounter).FieldID.Trim = "CONAMT" OrElse _FFRecords(iTelCounter).FieldID.Trim = "BOCONTAMT" Then
                                        Mid(strValue, 1, 1) = "+"
                                    End If
                                Catch ex As Exception
                                End Try
                                Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = strValue
                            Case Else
                                Mid(strHolder, CInt(_FFRecords(iTelCounter).StartCol), CInt(_FFRecords(iTelCounter).ColWidth)) = TryCast(vntDataGridValue, String).ToString.PadRight(CInt(_FFRecords(iTelCounter).ColWidth), " ")
                        End Select
                    End If
                End If
            Next 'iTelCounter
        Catch ex As Exception
        End Try
        Return strHolder
    End Function
    Private Function District() As String
        ' The district code is the first two characters of the combo text.
        Return Mid(Me.qcboDistricts.Text, 1, 2)
    End Function
    Private Function Year() As String
        ' The year is the first four characters of the year combo text.
        Return Mid(Me.qcboYear.Text, 1, 4)
    End Function
    Private Function Month() As String
        ' The month is 1-based and two digits, e.g. index 0 gives "01".
        Return CoreRoutines.GetFixedLengthString((qcboMonth.SelectedIndex + 1).ToString, 2, "0"c, False)
    End Function
    Private Function MonthID() As String
        ' The month ID is the first two characters of the combo text. The server header pads it to
        ' two digits.
        Return Mid(Me.qcboMonthID.Text, 1, 2)
    End Function

    ''' <summary>
    ''' Format the Main Grid
    ''' </summary>
    ''' <remarks>
    ''' Call this procedure before calling 'SetupImport'
    ''' This procedure setups up the grid and set the data source for the grid,
    ''' then sizes the grid
    ''' </remarks>
    Private Sub FormatMainGrid()
        ' ******************************************************************
        ' Setup the Main Grid based on the cached columns and number of rows.
        ' ******************************************************************

        With grdMain
            ' Columns 0 to 5 are fixed: Status, File No, Dist, Year, Month ID and the hidden line.
            ' The rest of the class reads and writes them by these index numbers.
            .ClearGrid()
            If _firstTime = True Then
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

                .Columns.Add("File", "File")
                .Columns(5).HeaderText = "File"
                .Columns(5).Width = 50
                .Columns(5).ReadOnly = True
                .Columns(5).Visible = False
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                _firstTime = False
            Else
                .SetUpColumns(0, 1)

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

                .Columns.Add("File", "File")
                .Columns(5).HeaderText = "File"
                .Columns(5).Width = 50
                .Columns(5).ReadOnly = True
                .Columns(5).Visible = False
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End If
            .GridFont = New Font("Courier New", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            .Editable = True
            .ReadOnly = False
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        End With
        If FormMode = ImportMode.Format001Mode Then
            ' ******************************************************************
            ' Setup columns for format1
            ' ******************************************************************
            Try
                If IsNothing(_FFRecords) Then Return
                'Find the row for the current file type from the File Filer
                Dim iParentRow As Integer = 0
                For iTelCounter As Integer = 0 To UBound(_FTRecords)
                    If FormMode = ImportMode.Format001Mode Then
                        If _FTRecords(iTelCounter).FileID = "001" Then
                            iParentRow = iTelCounter
                            Exit For
                        End If
                    End If
                Next 'iTelCounter
                Dim iRowCounter As Integer = -1
                For iTelCounter As Integer = 0 To UBound(_FFRecords)
                    If _FFRecords(iTelCounter).FieldID.Trim <> "FILLER" AndAlso _FFRecords(iTelCounter).FieldID.Trim <> "FILLER2" Then
                        If _FTRecords(iParentRow).FileID = _FFRecords(iTelCounter).FileID Then
                            iRowCounter += 1
                            ' Grid column names "Column0", "Column1" and so on match the import
                            ' data names set in BulkImportFormat001.
                            Dim strColumnName As String = "Column" & iRowCounter.ToString
                            With grdMain
                                .Columns.Add(strColumnName, strColumnName)
                                .Columns(strColumnName).HeaderText = _FFRecords(iTelCounter).FieldDesc.Trim
                                .Columns(strColumnName).Width = 100
                                .Columns(strColumnName).ReadOnly = True
                                .Columns(strColumnName).Visible = True
                                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                                .Columns(strColumnName).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            End With
                        End If
                    End If
                Next 'iTelCounter
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Enable or Disable menus based on user's access rights
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableDisableMenu()
        ' ******************************************************************
        ' If necessary, enable or disable control based on current data and/or
        ' user's access rights
        ' ******************************************************************
        tsbBulkImport.Enabled = True
        tsmImportData.Enabled = True
        Try
            If FormMode = ImportMode.Format001Mode Then
                'tsmVerify
                If grdMain.GetCellValue(2, 0).ToString.Trim = "" Then
                    'Disable control(s) when necessary
                    tsmVerify.Enabled = False
                    tsbVerify.Enabled = False
                Else
                    'If record save(d)/update(d), will be true
                    If _booDataSaved Then
                        tsmVerify.Enabled = False
                        tsbVerify.Enabled = False
                    Else
                        tsmVerify.Enabled = True
                        tsbVerify.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            tsmVerify.Enabled = False
            tsbVerify.Enabled = False

        End Try
        ' Save is offered only after a verification with no server errors.
        If _booDataVerified Then
            tsmSave.Enabled = True
            tsbSave.Enabled = True
            tsmSaveClose.Enabled = True
            tsbSaveClose.Enabled = True
        Else
            tsmSave.Enabled = False
            tsbSave.Enabled = False
            tsmSaveClose.Enabled = False
            tsbSaveClose.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Display appropriate message on the status bar
    ''' </summary>
    ''' <param name="msg">STRING - The message to be displayed on the status bar</param>
    ''' <remarks></remarks>
    Private Sub DisplayStatus(ByVal msg As String)
        ' ******************************************************************
        ' Display message on status bar
        ' ******************************************************************
        tslStatus.Text = msg
    End Sub

    ''' <summary>
    ''' Setup menu icons
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupMenuIcons()
        ' ******************************************************************
        ' Setup menu icons
        ' ******************************************************************

        'Set the form icon.
        Icon = QSSGlobal.GetQSSIcon("icoCONTACT24")

        'Set the file menu
        tsmSave.ToolTipText = "Save"
        tsmSave.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = QSSGlobal.GetQSSIcon("icoFOLDERCLOSEDANDDISK24").ToBitmap
        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap

        'Set the Options menu
        tsmGridOutput.ToolTipText = "Grid Output"
        tsmGridOutput.Image = QSSGlobal.GetQSSIcon("icoTABLE24").ToBitmap
        tsmVerify.ToolTipText = "Verify Data"
        tsmVerify.Image = QSSGlobal.GetQSSIcon("icoCONFIG24").ToBitmap
        tsmImportData.ToolTipText = "Import Data"
        tsmImportData.Image = QSSGlobal.GetQSSIcon("icoQUICKADD24").ToBitmap
        tsmClearGrid.ToolTipText = "Clear Grid"
        tsmClearGrid.Image = QSSGlobal.GetQSSIcon("icoERASE24").ToBitmap
    End Sub

    ''' <summary>
    ''' Setup toolbar icons and tooltips
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupToolbar()
        ' ******************************************************************
        ' Setup toolbar icons and tooltips
        ' ******************************************************************
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap
        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = QSSGlobal.GetQSSIcon("icoFOLDERCLOSEDANDDISK24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = QSSGlobal.GetQSSIcon("icoTABLE24").ToBitmap
        tsbVerify.ToolTipText = "Verify Data"
        tsbVerify.Image = QSSGlobal.GetQSSIcon("icoCONFIG24").ToBitmap
        tsbBulkImport.ToolTipText = "Bulk Import"
        tsbBulkImport.Image = QSSGlobal.GetQSSIcon("icoQUICKADD24").ToBitmap
        tsbClearGrid.ToolTipText = "Clear Grid [F5]"
        tsbClearGrid.Image = QSSGlobal.GetQSSIcon("icoERASE24").ToBitmap
    End Sub

    ''' <summary>
    ''' update form's caption
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateFormCaption()
        ' ******************************************************************
        ' Update Form Caption
        ' ******************************************************************
        Try
            Dim qcurrentDistrict As New PERPAY.DISTRICT(Nothing)
            Dim qcurrentDistrictName As String = QSSSystem.QSSNetBase.QSSClass.UserDiNo
            ' The district name comes from the user's own district, not the district picked on the
            ' form.
            If ModGlobal._DistrictsDictionary.ContainsKey(qcurrentDistrictName) Then
                qcurrentDistrict = ModGlobal._DistrictsDictionary.Item(qcurrentDistrictName)
            End If
            If qcurrentDistrict.Name IsNot Nothing Then
                qcurrentDistrictName &= " - " & qcurrentDistrict.Name
            End If
            Dim strTitle As String = String.Empty
            If Not IsNothing(_MyLinkNode) Then
                strTitle = Trim(_MyLinkNode.Description)
            End If
            ' A minimized form shows only the task title, without the district.
            If Me.WindowState <> FormWindowState.Minimized Then
                CoreRoutines.SetupFormCaption(Me, strTitle, qcurrentDistrictName, "QSS/OASIS")
            Else
                Me.Text = strTitle
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Metadata Retriever Function"
    ''' <summary>
    ''' Load the metadata from the server for this form
    ''' </summary>
    ''' <returns>BOOLEAN - True = Successful; False = Unsuccessful</returns>
    ''' <remarks></remarks>

    Private Function LoadMetadata() As Boolean
        ' Metadata calls cache records so the handler can read them from _SCB.Records.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True  'suppress hourglass cursor
        Dim strSent As String = ""

        'Hook shared variable _SCB to sub
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessLoadMetadata
        'Handle the scenario when server connection timeout happens
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Create a new instance of socket proxy class
        _MySocket = EntryPoint._MySocketProxy

        'Setup the task information
        _MySocket.TaskInfo = New QSSDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")

        'Setup the command information
        Dim qCommandInfo As New QSSSystem.ConstantsAndStructures.QSSDataStructures.ServerCommandInfo(_MySocket.TaskInfo, "12", "01", "00", "N", strSent)

        'Set the Global Processing Flag to True
        _IsProcessing = True

        'send the command to the server
        With _MySocket
            .CommandInfo = qCommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        'Wait until the callback function set the Global Processing Flag to False
        ' DoEvents
        While _IsProcessing
            ' The loop runs until a callback or HandleTimeout clears _IsProcessing. DoEvents keeps
            ' the form responsive, and it also lets clicks through during the wait.
            Application.DoEvents()
        End While

        ' remove callback handler from shared SocketCallBackClass
        '   and clear the value
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessLoadMetadata
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' The result is True even when no metadata arrived. Callers detect missing metadata by the
        ' arrays being Nothing.
        Return True

    End Function

    ''' <summary>
    ''' Processes the metadata
    ''' </summary>
    ''' <returns>Nothing</returns>
    ''' <remarks></remarks>
    Private Sub ProcessLoadMetadata(ByVal sender As Object, ByRef MH As QSSSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As QSSSocketProxy.ServerRequestStatus)
        ' ******************************************************************
        ' Use the status of the message header to distinguish the status of
        ' different section of the command.
        ' ******************************************************************
        If MH.strCmd = "12" And MH.strOption = "01" Then
            ' ******************************************************************
            ' Load the incoming records array and Hashtable _Directory to save
            ' incoming data and directory of records respectively.
            ' ******************************************************************
            Dim arrIncoming() As String
            arrIncoming = EntryPoint._SCB.Records
            ' An empty first record means nothing came back. The wait ends with the metadata
            ' arrays unchanged.
            If arrIncoming(LBound(arrIncoming)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' Incoming records are split at the record size given in the message header.
            Dim arrString() As String = SplitRecords(arrIncoming, CInt(MH.strRec_Size))

            ' ******************************************************************
            ' Verify success, save record to local variable and use it on screen
            ' ******************************************************************
            Try
                'NOTE: any records in the directory hashtable are de-queued in
                'this procedure. Therefore you cannot just trust the number of records
                'remaining in DIRECTORY to tell you how many have been returned to you
                Select Case MH.strStatus
                    ' Only status 03 rebuilds the three metadata arrays. Every other status leaves
                    ' any earlier metadata in place.
                    Case "03"
                        Dim lngCtr As Integer
                        Dim lngRec As Integer = -1
                        _FTRecords = Nothing
                        Dim iFfcnt As Integer = -1
                        _FFRecords = Nothing
                        Dim iFhcnt As Integer = -1
                        _FHRecords = Nothing
                        For lngCtr = 0 To UBound(arrString)
                            ' FT record: 1-2 "FT", 4-6 file ID, 8 "Y" when enabled, 10-59
                            ' description.
                            If Mid(arrString(lngCtr), 1, 2) = "FT" Then
                                'Build the list of choices
                                lngRec += 1
                                ReDim Preserve _FTRecords(lngRec)
                                With _FTRecords(lngRec)
                                    .FileID = Mid(arrString(lngCtr), 4, 3)
                                    If Mid(arrString(lngCtr), 8, 1) = "Y" Then
                                        .Enabled = True
                                    Else
                                        .Enabled = False
                                    End If
                                    .Description = Mid(arrString(lngCtr), 10, 50)
                                End With
                            End If
                            ' FF record: 4-6 file ID, 8-11 start column, 12 separator, 13-16
                            ' width, 18-21 data type, 23-32 field ID, 34-63 description. Positions
                            ' 12, 17, 22 and 33 are skipped as separators.
                            If Mid(arrString(lngCtr), 1, 2) = "FF" Then
                                'Build the list of fields
                                iFfcnt += 1
                                ReDim Preserve _FFRecords(iFfcnt)
                                With _FFRecords(iFfcnt)
                                    .FileID = Mid(arrString(lngCtr), 4, 3)
                                    .StartCol = Mid(arrString(lngCtr), 8, 4)
                                    .ColWidth = Mid(arrString(lngCtr), 13, 4)
                                    .DataType = Mid(arrString(lngCtr), 18, 4)
                                    .FieldID = Mid(arrString(lngCtr), 23, 10)
                                    .FieldDesc = Mid(arrString(lngCtr), 34, 30)
                                End With
                            End If
                            ' FH record: 4-6 file ID, 8-108 help text. Lines are kept in the order
                            ' received, which is the order the help window shows them.
                            If Mid(arrString(lngCtr), 1, 2) = "FH" Then
                                'Build the list of help lines
                                iFhcnt += 1
                                ReDim Preserve _FHRecords(iFhcnt)
                                _FHRecords(iFhcnt).FileID = Mid(arrString(lngCtr), 4, 3)
                                _FHRecords(iFhcnt).HelpText = Mid(arrString(lngCtr), 8, 101)
                            End If
                        Next
                    Case "04", "05"
                End Select
            Catch ex As Exception
            End Try
            _IsProcessing = False

        End If

    End Sub

#End Region

#Region "Verification and Update Routine"

    Private Function CallServerForRecords(ByRef holdRec As UpdateSet, ByVal IsUpdate As Boolean, ByVal ContinueFlag As String) As Boolean
        ' ******************************************************************
        ' Call the Server with records for verification
        ' ******************************************************************

        'Make sure there is no local caching for lookups.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True  'suppress hourglass cursor

        ' The results are cleared before every call, so only this chunk's replies are matched back
        ' to its lines.
        _ValidatedRecords = Nothing
        '***********************************************************************
        ' Data Area Layout for Format 001 - General Information
        ' See MetaData for specific Information:
        '***********************************************************************
        Dim strSent As String = ""
        Try
            ' The header is 65 characters. 1-3 file ID "001", 4-6 district zero-padded, 7-8 last
            ' two digits of the year, 9-10 month ID, 11-13 line count, 14 update flag, 15
            ' continuation flag, 16-45 report title, and 46-65 stay blank. Mid assignment never
            ' changes the string's length, so each field is clipped to its slot.
            strSent = strSent.PadRight(65, " "c)
            Mid(strSent, 1, 3) = "001"
            ' For example, district "05" becomes "005", and year "2025" contributes "25" at
            ' positions 7-8.
            Mid(strSent, 4, 3) = holdRec.District.PadLeft(3, "0"c)
            Mid(strSent, 7, 2) = Mid(holdRec.Year, 3, 2)
            Mid(strSent, 9, 2) = holdRec.MonthID.PadLeft(2, "0"c)
            ' Three digits are enough because a chunk never holds more than 60 lines.
            Mid(strSent, 11, 3) = holdRec.LinesToUpdate.Length.ToString.PadLeft(3, "0"c)
            ' _BooServerVerify tells ProcessCallServerForRecords how to read the reply: validation
            ' records when verifying, a job number when saving.
            If IsUpdate Then
                Mid(strSent, 14, 1) = "Y"
                _BooServerVerify = False
            Else
                Mid(strSent, 14, 1) = "N"
                _BooServerVerify = True
            End If
            Mid(strSent, 15, 1) = ContinueFlag
            Mid(strSent, 16, 30) = holdRec.ReportTitle.PadRight(30, " "c)
            ' The line data follows the 65-character header directly, in grid-row order, so the
            ' server's replies come back in that order too.
            For iGO As Integer = 0 To UBound(holdRec.LinesToUpdate)
                strSent &= holdRec.LinesToUpdate(iGO).LineData.ToString
            Next
        Catch ex As Exception
        End Try

        'Hook shared variable _SCB to sub
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCallServerForRecords
        'Handle the scenario when server connection timeout happens
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Create a new instance of socket proxy class
        _MySocket = EntryPoint._MySocketProxy

        'Setup the task information
        _MySocket.TaskInfo = New QSSDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")

        'Setup the command information
        Dim qCommandInfo As New QSSSystem.ConstantsAndStructures.QSSDataStructures.ServerCommandInfo(_MySocket.TaskInfo, "12", "03", "00", "N", strSent)

        'Set the Global Processing Flag to True
        _IsProcessing = True

        'send the command to the server
        With _MySocket
            .CommandInfo = qCommandInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        'Wait until the callback function set the Global Processing Flag to False
        'DoEvents
        While _IsProcessing
            Application.DoEvents()
        End While

        ' remove callback handler from shared SocketCallBackClass
        '   and clear the value
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCallServerForRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Processes the data sent from the server after verification of this record.
    ''' </summary>
    ''' <returns>Nothing</returns>
    ''' <remarks></remarks>
    Private Sub ProcessCallServerForRecords(ByVal sender As Object, ByRef MH As QSSSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As QSSSocketProxy.ServerRequestStatus)

        If MH.strCmd = "12" And MH.strOption = "03" Then
            ' ******************************************************************
            ' Use the status of the message header to distinguish the status of
            ' different section of the command.
            ' ******************************************************************
            Dim iRecCount As Integer = CInt(MH.strRec_Size)
            Dim iNumRecs As Integer = CInt(MH.strNum_Recs)

            ' Statuses 01 and 02 leave _IsProcessing True so the wait loop keeps pumping for more
            ' messages. Only 03, 04 or any other status ends the call.
            Select Case MH.strStatus
                Case "01"
                    _IsProcessing = True
                Case "02"
                    '***********************************************************************
                    ' Return code 02 - Record found on Server Database
                    '***********************************************************************
                    _IsProcessing = True
                    Try
                        If _BooServerVerify Then
                            ' iRec restarts at -1 for every 02 message, so each message fills
                            ' _ValidatedRecords from index 0 again.
                            Dim iRec As Integer = -1
                            If iNumRecs > 0 Then
                                Dim iPos As Integer = 1
                                For i As Integer = 1 To iNumRecs
                                    iRec += 1
                                    ReDim Preserve _ValidatedRecords(iRec)
                                    _ValidatedRecords(iRec) = New ValidationData
                                    ' Each reply record is 80 characters wide: 1-9 SSN, 10 "Y"
                                    ' when valid, 11-60 error text. Record i starts at 1 +
                                    ' 80*(i-1), so the third record starts at 161.
                                    Dim strRet As String = Mid(strInfo, iPos, 80)
                                    With _ValidatedRecords(iRec)
                                        .SSN = Mid(strRet, 1, 9)
                                        If Mid(strRet, 10, 1) = "Y" Then
                                            .ValidData = True
                                            .ErrorMessage = "Verified"
                                        Else
                                            ' A single invalid line sets the shared error flag.
                                            ' That flag blocks verification from being accepted
                                            ' for the whole import, not just this set.
                                            _BooServerError = True
                                            .ValidData = False
                                            .ErrorMessage = Mid(strRet, 11, 50).Trim
                                        End If
                                    End With
                                    iPos += 80
                                Next
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Case "03"
                    '***********************************************************************
                    ' Return code 03 - Job Completed
                    '***********************************************************************
                    If _BooServerVerify Then
                    Else
                        ' A job number is kept only when the text begins with a space followed by
                        ' "#J". It is stored trimmed and shown on every saved row.
                        If Mid(strInfo, 1, 3) = " #J" Then
                            _JobNumber = strInfo.Trim
                        End If
                    End If
                    _IsProcessing = False
                Case "04"
                    '***********************************************************************
                    ' Return code 04
                    '***********************************************************************
                    _BooServerError = True
                    MsgBox(strInfo)
                    _IsProcessing = False
                Case Else
                    '***********************************************************************
                    ' Other Errors
                    '***********************************************************************
                    _BooServerError = True
                    MsgBox(strInfo)
                    _IsProcessing = False
            End Select
        End If
    End Sub
#End Region

#Region "SUPPORTING PROCEDURES - Command Prompt checking and reponse checking routines"
    ''' <summary>
    ''' Handles the Server timeout issue.
    ''' </summary>
    ''' <param name="sender">The Object that is passing the timeout instance.</param>
    ''' <remarks></remarks>
    Private Sub HandleTimeout(ByVal sender As Object)
        ' ******************************************************************
        ' UN-Hook shared variable _SCB to sub and exit the program
        ' ******************************************************************
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessLoadMetadata
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessCallServerForRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' Clearing the flag here is what releases the wait loop in LoadMetadata or
        ' CallServerForRecords after a timeout.
        _BooServerError = True
        _IsProcessing = False
        Try
            QSSGlobal.CloseProgress()
        Catch ex As Exception
        End Try


    End Sub
#End Region

#Region "Form Variables"

#Region "Declares"

    Private Enum ImportMode As Integer
        Format001Mode = 0
    End Enum

#End Region

#Region "Globals"

    ''' <summary>
    ''' These fields are Shared, so every open instance of this form sees the same processing flag
    ''' and socket proxy.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _MySocket As QSSSocketProxy

    Private _CurrGLDSYSDistrict As GLDSYS.DISTRICT
    Private _UpdateError As String = ""
    Private _UpdateOK As Boolean = True
    Private _ErrorMessage As String = ""


    Private _FTRecords() As FTLayout
    Private _FFRecords() As FFLayout
    Private _FHRecords() As FHLayout

    Private _FileNumber As Integer = 0

    Private Structure FTLayout
        Public FileID As String
        Public Enabled As Boolean
        Public Description As String
    End Structure

    Private Structure FFLayout
        Public FileID As String
        Public StartCol As String
        Public ColWidth As String
        Public DataType As String
        Public FieldID As String
        Public FieldDesc As String
    End Structure

    Private Structure FHLayout
        Public FileID As String
        Public HelpText As String
    End Structure

    Private _UpdateRecords() As UpdateSet = Nothing
    Private _BooServerError As Boolean = False
    Private _BooServerVerify As Boolean = False
    Private _JobNumber As String = ""

    Private Structure UpdateLines
        Public GridRow As Integer
        Public LineData As String
        Public ErrorMessage As String
    End Structure

    Private Structure UpdateSet
        Public LinesToUpdate() As UpdateLines
        Public District As String
        Public Year As String
        Public MonthID As String
        Public ReportTitle As String
    End Structure

    Private Structure ValidationData
        Public SSN As String
        Public ValidData As Boolean
        Public ErrorMessage As String
    End Structure

    Private _ValidatedRecords() As ValidationData
#End Region

#End Region

End Class
