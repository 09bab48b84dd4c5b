Option Explicit On
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORStructuresCommon
Imports TELTANORSystem.Common
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Shared

Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the month and district lists, labels the format controls from _FTRecords, sets the
    ''' default mode to format 001 and picks a default month. Setting the month index here also
    ''' raises qcboMonth_SelectedIndexChanged, which fills the month-ID list.
    ''' </summary>
    Private Sub frmPERSImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '''' Load combos on form
        Call LoadPERSMonthCombo2(qcboMonth)
        Call LoadDistrictDropdown(qcboDistricts, False, False)

        Call UpdateFormCaption()
        Call LoadMetadata()
        Call ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Standard)

        Call SetupMenuIcons()
        Call SetupToolbar()

        ' Brings the status strip to the front of the z-order so other docked controls do not
        ' cover it.
        Me.ssStatus.BringToFront()

        '''' Setup Grid
        Me.grdMain.FileSaveLocation = TELTANORPathDataQCCUser + "\temp\"

        ''' Set form mode to default value
        FormMode = ImportMode.Format001Mode

        Try
            ''''Update report labels with values from database
            If IsNothing(_FTRecords) Then
                ' With no format records loaded, the format labels are left as they are and the
                ' rest of the load still runs.
                Exit Try
            End If

            ' Each description is copied to every control that names its format. Only format 001
            ' sets the group caption here, because 001 is the default mode.
            For tIntLoop As Integer = 0 To UBound(_FTRecords)
                Select Case _FTRecords(tIntLoop).FileID
                    Case "001"
                        Me.grp1.Text = _FTRecords(tIntLoop).Description.Trim
                        Me.tsbType001.Text = _FTRecords(tIntLoop).Description.Trim
                        Me.tsmHelp001.Text = _FTRecords(tIntLoop).Description.Trim

                    Case "002"
                        Me.tsbType002.Text = _FTRecords(tIntLoop).Description.Trim
                        Me.tsmHelp002.Text = _FTRecords(tIntLoop).Description.Trim

                    Case "003"
                        Me.tsbType003.Text = _FTRecords(tIntLoop).Description.Trim
                        Me.tsmHelp003.Text = _FTRecords(tIntLoop).Description.Trim
                End Select
            Next
        Catch ex As Exception
            ' No error handling
        End Try

        ''' Setup Report Type Menu 
        Call EnableDisableMenu()

        ' The help handlers use this path when the help viewer has no save location of its own.
        If _FilePathTemp = Nothing Then
            _FilePathTemp = TELTANORPathDataQCCUser + "\temp\"
        End If

        ''' Setting the dates to their default value
        Try
            ' A preset date that is not zero selects its calendar month directly, so month 3
            ' selects index 2.
            Dim tPresetDate = _PERSPresetDate
            Dim tIntYear = tPresetDate.Year
            Dim tIntMonth = tPresetDate.Month

            If isZeroDate(tPresetDate) = False Then
                Me.qcboMonth.SelectedIndex = tIntMonth - 1
            Else
                ' With no preset date, today's month is shifted by six so that month 7 lands on
                ' the first entry. For example, month 10 gives 10 - 6 = 4, index 3, and month 2
                ' gives 2 + 6 = 8, index 7.
                tPresetDate = Today
                tIntYear = tPresetDate.Year
                tIntMonth = tPresetDate.Month

                If tIntMonth >= 7 Then
                    tIntYear = tIntYear + 1
                    tIntMonth = tIntMonth - 6
                Else
                    tIntMonth = (tIntMonth + 6)
                End If

                Me.qcboMonth.SelectedIndex = tIntMonth - 1
            End If

            ' Called after the month index is set, in both branches.
            Call SetupPresetDate(False)

        Catch ex As Exception
            ' No error handling
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the caption line in step with the form width.
    ''' </summary>
    Private Sub frmPERSImport_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ''' Update the caption line on resize
        Call UpdateFormCaption()
    End Sub

    Private Sub frmPERSImport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ''' Activate the form so it fully loads
        Me.Activate()
    End Sub

    '''*******************************************************************************
    '''''  Function: tsmHelp001_Click
    '''
    '''     Purpose: Displays help information in Type 001 format
    ''' Parameters: None
    '''*******************************************************************************
    Private Sub tsmHelp001_Click(sender As Object, e As EventArgs) Handles tsmHelp001.Click
        ' Falls back to the shared temp path when the viewer has no save location.
        Try
            If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then
                inpMain.FileSaveLocation = _FilePathTemp
            End If

            ' A fixed-width font and form width are set on every call, before the text is cleared.
            inpMain.SetDefaultFontSize = New Font("Courier New", 10)
            inpMain.SetFormWidth = 900
            ' Clears first so help text from an earlier click does not pile up.
            inpMain.ClearText()

            ' With no help records, the viewer is cleared but not shown.
            If IsNothing(_FHRecords) Then
                Exit Try
            End If

            ' Every help record for format 001 is added, in array order, so a topic can span
            ' several records.
            For tIntLoop As Integer = 0 To UBound(_FHRecords)
                Select Case _FHRecords(tIntLoop).FileID
                    Case "001"
                        inpMain.AddLine(_FHRecords(tIntLoop).HelpText, 0)
                End Select
            Next

            inpMain.ShowInstaPrint(False)
        Catch ex As Exception
            ' No error handling
        End Try
    End Sub

    '''*******************************************************************************
    '''''  Function: tsmHelp002_Click
    '''
    '''     Purpose: Displays help information in Type 002 format
    ''' Parameters: None
    '''*******************************************************************************
    Private Sub tsmHelp002_Click(sender As Object, e As EventArgs) Handles tsmHelp002.Click
        ' Same steps as the format 001 help, filtered on FileID "002".
        Try
            If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then
                inpMain.FileSaveLocation = _FilePathTemp
            End If

            inpMain.SetDefaultFontSize = New Font("Courier New", 10)
            inpMain.SetFormWidth = 900
            inpMain.ClearText()

            If IsNothing(_FHRecords) Then
                Exit Try
            End If

            For tIntLoop As Integer = 0 To UBound(_FHRecords)
                Select Case _FHRecords(tIntLoop).FileID
                    Case "002"
                        inpMain.AddLine(_FHRecords(tIntLoop).HelpText, 0)
                End Select
            Next

            inpMain.ShowInstaPrint(False)
        Catch ex As Exception
            ' No error handling
        End Try
    End Sub

    '''*******************************************************************************
    '''''  Function: tsmHelp003_Click
    '''
    '''     Purpose: Displays help information in Type 003 format
    ''' Parameters: None
    '''*******************************************************************************
    Private Sub tsmHelp003_Click(sender As Object, e As EventArgs) Handles tsmHelp003.Click
        ' Same steps as the format 001 help, filtered on FileID "003".
        Try

            If inpMain.FileSaveLocation Is Nothing OrElse inpMain.FileSaveLocation.Trim = "" Then
                inpMain.FileSaveLocation = _FilePathTemp
            End If

            inpMain.SetDefaultFontSize = New Font("Courier New", 10)
            inpMain.SetFormWidth = 900
            inpMain.ClearText()

            If IsNothing(_FHRecords) Then
                Exit Try
            End If

            For tIntLoop As Integer = 0 To UBound(_FHRecords)
                Select Case _FHRecords(tIntLoop).FileID
                    Case "003"
                        inpMain.AddLine(_FHRecords(tIntLoop).HelpText, 0)
                End Select
            Next

            inpMain.ShowInstaPrint(False)
        Catch ex As Exception
            ' No error handling
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbType001_Click
    '''
    '''    Purpose: Switch to 001 Input Entry Level
    ''' Parameters: None required
    '''*******************************************************************************
    Private Sub tsbType001_Click(sender As Object, e As EventArgs) Handles tsbType001.Click
        ''' toolbar button for entry of 001 format
        If Me.Cursor = Cursors.WaitCursor Then
            ' The wait cursor serves as a busy flag. A click that comes while another handler on
            ' this form is still running is ignored, and the Finally block always clears the flag.
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            If IsNothing(_FTRecords) Then
                Exit Try
            End If

            ' Only the group caption changes here. The toolbar and help menu texts were set at
            ' load.
            For tIntLoop As Integer = 0 To UBound(_FTRecords)
                Select Case _FTRecords(tIntLoop).FileID
                    Case "001"
                        Me.grp1.Text = _FTRecords(tIntLoop).Description.Trim
                End Select
            Next

            ''' 001 Format Selection
            FormMode = ImportMode.Format001Mode

            ''' Setup Report Type Menu 
            Call EnableDisableMenu()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbType002_Click
    '''
    '''    Purpose: Switch to 002 Input Entry Level
    ''' Parameters: None required
    '''*******************************************************************************
    Private Sub tsbType002_Click(sender As Object, e As EventArgs) Handles tsbType002.Click
        ''' toolbar button for entry of 002 format
        If Me.Cursor = Cursors.WaitCursor Then
            ' Same busy check as the format 001 button.
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            If IsNothing(_FTRecords) Then
                Exit Try
            End If

            For tIntLoop As Integer = 0 To UBound(_FTRecords)
                Select Case _FTRecords(tIntLoop).FileID
                    Case "002"
                        Me.grp1.Text = _FTRecords(tIntLoop).Description.Trim
                End Select
            Next

            ''' 002 Format Selection
            FormMode = ImportMode.Format002Mode

            ''' Setup Report Type Menu 
            Call EnableDisableMenu()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbType003_Click
    '''
    '''    Purpose: Switch to 003 Input Entry Level
    ''' Parameters: None required
    '''*******************************************************************************
    Private Sub tsbType003_Click(sender As Object, e As EventArgs) Handles tsbType003.Click
        ''' toolbar button for entry of 003 format
        If Me.Cursor = Cursors.WaitCursor Then
            ' Same busy check as the format 001 button.
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            If IsNothing(_FTRecords) Then
                Exit Try
            End If

            For tIntLoop As Integer = 0 To UBound(_FTRecords)
                Select Case _FTRecords(tIntLoop).FileID
                    Case "003"
                        Me.grp1.Text = _FTRecords(tIntLoop).Description.Trim
                End Select
            Next

            ''' 003 Format Selection
            FormMode = ImportMode.Format003Mode

            ''' Setup Report Type Menu 
            Call EnableDisableMenu()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' *****************************************************************
    ''' 
    '''     Purpose: Handles behavior when a user selects a different 
    '''              district from the dropdown
    '''
    '''  Parameters: sender - Standard paramter
    '''              e - Standard paramter
    ''' *****************************************************************
    Private Sub qcbDistricts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboDistricts.SelectedIndexChanged
        ''' Select Case District dropdown
        Try
            ' Cleared first so a failed lookup leaves the label blank instead of showing the
            ' previous district's name.
            Me.qlDiName.Text = ""
            Me.qlDiName.Text = GetDistrictName(Me.qcboDistricts.Text)
        Catch ex As Exception
            ' No error handling
        End Try
    End Sub

    ''' *****************************************************************
    ''' 
    '''     Purpose: Handles behavior when a user selects a month in the
    '''              month dropdown
    '''
    '''  Parameters: sender - Standard paramter
    '''              e - Standard paramter
    ''' *****************************************************************
    Private Sub qcboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboMonth.SelectedIndexChanged
        ''' Change Monthly dropdown selection
        Try
            ' Keeps the previous month-ID position so it can be selected again after the list is
            ' reloaded. A value of -1 (nothing selected) becomes 0.
            Dim tIntHold = Me.qcboMonthID.SelectedIndex

            If tIntHold < 0 Then
                tIntHold = 0
            End If

            ' The month-ID list is rebuilt for the newly selected month position.
            Call LoadPERSMonthIDCombo(Me.qcboMonthID, Me.qcboMonth.SelectedIndex)

            ' For month positions below 13, a kept position above 6 is reset to the first entry.
            If Me.qcboMonth.SelectedIndex < 13 AndAlso tIntHold > 6 Then
                tIntHold = 0
            End If

            Me.qcboMonthID.SelectedIndex = tIntHold
        Catch ex As Exception
            ' No error handling
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsmClearGrid_Click
    '''
    '''    Purpose: Clears the information on the grid
    ''' Parameters: None required
    '''*******************************************************************************
    Private Sub tsmClearGrid_Click(sender As Object, e As EventArgs) Handles tsbClearGrid.Click, tsmClearGrid.Click
        ''' toolbar button for clear grid
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clearing the grid also clears the verified and saved flags, so closing afterwards
            ' does not ask to save, and the menu is refreshed to match.
            Me.grdMain.ClearGrid()

            _FileNumber = 0
            _booDataVerified = False
            _booDataSaved = False

            ''' Setup Report Type Menu 
            Call EnableDisableMenu()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbSave_Click
    '''
    '''    Purpose: Calls the routine to save information on the form.
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click, tsbSave.Click
        '''toolbar button for office save_data routine
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The result of the save is not used here. tsbSaveClose_Click closes only when
            ' SaveData returns True.
            Call SaveData()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbSaveClose_Click
    '''
    '''    Purpose: Calls the routine to save and then close the screen
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbSaveClose_Click(sender As Object, e As EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The form closes only when the save returns True.
            If SaveData() = True Then
                Me.Close()
            End If
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbClose_Click
    '''
    '''    Purpose: Closes the form
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        ''' toolbar button for closing screen
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The prompt appears only while data is verified but not yet saved. SaveData clears
            ' the verified flag, so closing after a save does not ask again.
            If _booDataVerified = True Then
                Dim tDialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", _
                                                    "Save Dialog", _
                                                    MessageBoxButtons.YesNoCancel, _
                                                    MessageBoxIcon.Question, _
                                                    MessageBoxDefaultButton.Button1, _
                                                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, _
                                                    Nothing, _
                                                    ContentAlignment.TopLeft, ImageLayout.Center)

                ' Cancel keeps the form open. No closes without saving. Yes closes only if the
                ' save returns True.
                If tDialogResult = Windows.Forms.DialogResult.Cancel Then
                    ''' Do nothing
                    Exit Try
                ElseIf tDialogResult = Windows.Forms.DialogResult.Yes Then
                    ''' Save Data
                    If SaveData() = False Then
                        Exit Try
                    End If
                End If
            End If

            ''' Unload Screen
            Me.Close()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbPrintForm_Click
    '''
    '''    Purpose: Prints the form
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        ''' toolbar button for printing form
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Prints the form as it appears on screen.
            TELTANORFormPrinter.PrintForm(Me, True, True)
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbGridOutput_Click
    '''
    '''    Purpose: Outputs the grid information
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbGridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        ''' toolbar button for outputting the form grid routine
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Writes the grid out, using the FileSaveLocation set at load.
            Me.grdMain.OutputGrid()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbBulkImport_Click
    '''
    '''    Purpose: Imports records to populate the grid
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbBulkImport_Click(sender As Object, e As EventArgs) Handles tsbBulkImport.Click, tsmImportData.Click
        ''' Toolbar button for performing bulk import
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Fills the grid. It must be verified again before saving.
            Call BulkImport()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*******************************************************************************
    '''  Procedure: tsbVerify_Click
    '''
    '''    Purpose: Verifies the data on the grid
    ''' Parameters: ByVal sender As System.Object
    '''             ByVal e As System.EventArgs
    '''*******************************************************************************
    Private Sub tsbVerify_Click(sender As Object, e As EventArgs) Handles tsbVerify.Click, tsmVerify.Click
        ''' Toolbar button for verifying data routine
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Verification rebuilds _UpdateRecords from the current grid. The status text is
            ' cleared afterwards.
            Call VerifyData()
            Call DisplayStatus(Nothing)
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '''*****************************************************************************
    ''' Function: SaveData
    '''
    '''     Purpose: Takes the verified data and saves it into the database
    ''' Parameters: none 
    '''******************************************************************************
    Private Function SaveData() As Boolean
        ' The form is disabled for the whole save so no grid edits or clicks reach it while
        ' batches go to the server.
        Dim BooHoldValue As Boolean = False
        Dim tBooServerError As Boolean = False

        Me.Enabled = False

        Call DisplayStatus("Saving data...")

        ' Dispatches on _FormMode, which selects the matching per-format save.
        Select Case _FormMode
            Case ImportMode.Format001Mode
                ''' Save_Format001
                tBooServerError = SaveFormat001()

            Case ImportMode.Format002Mode
                ''' Save_Format002
                tBooServerError = SaveFormat002()

            Case ImportMode.Format003Mode
                ''' Save_Format003
                tBooServerError = SaveFormat003()
        End Select

        ' Once the save succeeds, the data counts as saved and no longer verified, so the close prompt
        ' stays away until the next verification.
        If tBooServerError = False Then
            _booDataVerified = False
            _booDataSaved = True
            BooHoldValue = True
        End If

        ''' Enable Form
        Me.Enabled = True

        ''' Erase text from status_bar
        Call DisplayStatus("")

        Call EnableDisableMenu()

        Return BooHoldValue
    End Function

    '''**************************************************************
    ''' Function: SaveFormat001
    '''
    '''     Purpose: Saves Format001 records to the database
    ''' Parameters: None
    '''**************************************************************
    Private Function SaveFormat001() As Boolean
        ' Sends each record set built by the last verification. The result is the server-error
        ' flag, so True means an error was flagged, and False is returned when there are no record
        ' sets.
        If Not IsNothing(_UpdateRecords) Then
            For tIntLoop As Integer = 0 To UBound(_UpdateRecords)
                ''' Save Each Payment Record
                Call SaveRecordSet(_UpdateRecords(tIntLoop))
            Next

            ''' Check for Server Error
            SaveFormat001 = _BooServerError
        End If
    End Function

    '''**************************************************************
    ''' Function: SaveFormat002
    '''
    '''     Purpose: Saves Format002 records to the database
    ''' Parameters: None
    '''**************************************************************
    Private Function SaveFormat002() As Boolean
        ' Same steps as SaveFormat001, using the same _UpdateRecords.
        If Not IsNothing(_UpdateRecords) Then
            For tIntLoop As Integer = 0 To UBound(_UpdateRecords)
                ''' Save Each Payment Record
                Call SaveRecordSet(_UpdateRecords(tIntLoop))
            Next

            ''' Check for Server Error
            SaveFormat002 = _BooServerError
        End If
    End Function

    '''**************************************************************
    ''' Function: SaveFormat003
    '''
    '''     Purpose: Saves Format003 records to the database
    ''' Parameters: None
    '''**************************************************************
    Private Function SaveFormat003() As Boolean
        ' Same steps as SaveFormat001, using the same _UpdateRecords.
        If Not IsNothing(_UpdateRecords) Then
            For tIntLoop As Integer = 0 To UBound(_UpdateRecords)
                ''' Save Each Payment Record
                Call SaveRecordSet(_UpdateRecords(tIntLoop))
            Next

            ''' Check for Server Error
            SaveFormat003 = _BooServerError
        End If
    End Function

    '''**************************************************************
    ''' Procedure: SaveRecordSet
    '''
    '''    Purpose: Saves records to server in batches of 47
    ''' Parameters: holdRecordSet - Record set to save
    '''**************************************************************
    Private Sub SaveRecordSet(ByRef holdRecordSet As UpdateSet)
        ' Splits one record set into batches of at most 47 lines. Each batch copies the set's
        ' district, month ID, report title and year.
        Dim holdBatches() As UpdateSet
        Dim batchID As Integer = -1
        ' Starting the counter at 47 makes the first line open batch 0. The counter then runs 0 to
        ' 46 within a batch, so each batch holds 47 lines. For example, 100 lines give batches of
        ' 47, 47 and 6.
        Dim lineID As Integer = 47

        For tIntLoop As Integer = 0 To UBound(holdRecordSet.LinesToUpdate)
            lineID = lineID + 1

            If lineID > 46 Then
                batchID = batchID + 1

                ''' Try to add a new line 
                ReDim Preserve holdBatches(batchID)
                holdBatches(batchID) = New UpdateSet
                holdBatches(batchID).District = holdRecordSet.District
                holdBatches(batchID).MonthID = holdRecordSet.MonthID
                holdBatches(batchID).ReportTitle = holdRecordSet.ReportTitle
                holdBatches(batchID).Year = holdRecordSet.Year

                ''' Add line to batch
                lineID = 0
            End If

            With holdBatches(batchID)
                ' Grows the batch one line at a time. The grid row is kept so the save result can
                ' be written back to the right row.
                ReDim Preserve .LinesToUpdate(lineID)
                .LinesToUpdate(lineID).LineData = holdRecordSet.LinesToUpdate(tIntLoop).LineData
                .LinesToUpdate(lineID).GridRow = holdRecordSet.LinesToUpdate(tIntLoop).GridRow
                .LinesToUpdate(lineID).ErrorMessage = holdRecordSet.LinesToUpdate(tIntLoop).ErrorMessage
            End With
        Next

        ''' Server Call
        For tIntLoop As Integer = 0 To UBound(holdBatches)
            ' The position marker tells the server where each batch sits: X for a set sent in one
            ' batch, otherwise F for the first, C for each middle batch and L for the last. Two
            ' batches send F then L.
            If holdBatches.Length = 1 Then
                ''' If I have only one - send over individually
                Call CallServerForRecords(holdBatches(tIntLoop), True, "X")
            Else
                If tIntLoop = 0 Then
                    ''' First record
                    Call CallServerForRecords(holdBatches(tIntLoop), True, "F")
                ElseIf tIntLoop = UBound(holdBatches) Then
                    ''' Last record
                    Call CallServerForRecords(holdBatches(tIntLoop), True, "L")
                Else
                    ''' Middle record
                    Call CallServerForRecords(holdBatches(tIntLoop), True, "C")
                End If
            End If
        Next

        ''' Show records are saved
        For tIntLoop = 0 To UBound(holdBatches)
            ' Every row of every batch is marked with the job number held after all batch calls.
            ' The rows come from GridRow as stored at verification, so the grid rows must keep
            ' their positions between verifying and saving.
            For tIntRowLoop = 0 To UBound(holdBatches(tIntLoop).LinesToUpdate)
                Me.grdMain.SetCellValue(0, holdBatches(tIntLoop).LinesToUpdate(tIntRowLoop).GridRow, "Saved, Job Number: " + _JobNumber)
            Next
        Next
    End Sub

    '''**************************************************************
    ''' Procedure: VerifyData
    '''
    '''    Purpose: Verifies new records, sets up update and save arrays
    ''' Parameters: None
    '''**************************************************************
    Private Sub VerifyData()
        ' Dispatches on _FormMode. All three formats build _UpdateRecords the same way.
        Select Case _FormMode
            Case ImportMode.Format001Mode
                ''' VerifyFormat001
                Call VerifyFormat001()

            Case ImportMode.Format002Mode
                ''' VerifyFormat002
                Call VerifyFormat002()

            Case ImportMode.Format003Mode
                ''' VerifyFormat003
                Call VerifyFormat003()
        End Select
        ''' Update form status 
        Call EnableDisableMenu()
    End Sub

    ''' **************************************************************
    ''' Procedure: VerifyFormat001
    ''' 
    '''     Purpose: Verifies the format001 data and creates a number of
    '''              separate record sets to save
    '''  Parameters: None
    ''' **************************************************************
    Private Sub VerifyFormat001()
        ' Builds one record set per run of adjacent grid rows that share the same value in column
        ' 1. A value that shows up again later, in rows that are not adjacent, starts a separate
        ' set.
        Dim tIntIndexOfSets As Integer = -1
        Dim tIntIndexOfLines As Integer = -1
        Dim tStrCurrentSet As String = ""

        ''' Erase variables used here
        _UpdateRecords = Nothing
        ' The flags are reset before the rebuild so a previous verification or server error does
        ' not carry over.
        _booDataVerified = False
        _BooServerError = False

        For tIntRowLoop As Integer = 0 To Me.grdMain.RowCount - 1
            Dim tStrLineID = Me.grdMain.GetCellValue(1, tIntRowLoop).ToString().Trim()

            If tStrCurrentSet <> tStrLineID Then
                ''' Start of a new set of lines
                tStrCurrentSet = tStrLineID
                tIntIndexOfSets = tIntIndexOfSets + 1
                tIntIndexOfLines = -1

                ReDim Preserve _UpdateRecords(tIntIndexOfSets)
                _UpdateRecords(tIntIndexOfSets) = New UpdateSet
            End If

            ''' Otherwise filling in data for the existing set
            tIntIndexOfLines = tIntIndexOfLines + 1

            With _UpdateRecords(tIntIndexOfSets)
                ' District, year and month ID come only from the first row of each set. The same
                ' columns in later rows of the set are ignored.
                If tIntIndexOfLines = 0 Then
                    ''' First line - Entire record
                    .District = Me.grdMain.GetCellValue(2, tIntRowLoop).ToString()
                    .Year = Me.grdMain.GetCellValue(3, tIntRowLoop).ToString()
                    .MonthID = Me.grdMain.GetCellValue(4, tIntRowLoop).ToString()
                    ' The report title is taken from the text box when verification runs, not when
                    ' the data is saved.
                    .ReportTitle = Me.qtbReportTitle.Text.ToString
                End If

                ReDim Preserve .LinesToUpdate(tIntIndexOfLines)

                .LinesToUpdate(tIntIndexOfLines) = New UpdateLines
                .LinesToUpdate(tIntIndexOfLines).ErrorMessage = ""
                .LinesToUpdate(tIntIndexOfLines).GridRow = tIntRowLoop
                ' Column 5 holds the line data sent to the server. Column 0 is left free for the
                ' save status.
                .LinesToUpdate(tIntIndexOfLines).LineData = Me.grdMain.GetCellValue(5, tIntRowLoop).ToString()
            End With
        Next

        ' With an empty grid, no record sets are built and the data stays unverified.
        If Not IsNothing(_UpdateRecords) Then
            ''' Begin verification and check for serious errors
            For tIntLoop = 0 To UBound(_UpdateRecords)
                ''' Verify Each SET
                Call VerifyRecordSet(_UpdateRecords(tIntLoop))
            Next

            ''' Passed Verification Checks - Data Verified (now ready to save)
            If _BooServerError = False Then
                _booDataVerified = True
            End If
        End If

    End Sub

    ''' **************************************************************
    ''' Procedure: VerifyFormat002
    ''' 
    '''     Purpose: Verifies the format002 data and creates a number of
    '''              separate record sets to save
    '''  Parameters: None
    ''' **************************************************************
    Private Sub VerifyFormat002()
        ' Same grouping as VerifyFormat001: adjacent rows sharing the column 1 value form one set,
        ' and the header fields come from the set's first row.
        Dim tIntIndexOfSets As Integer = -1
        Dim tIntIndexOfLines As Integer = -1
        Dim tStrCurrentSet As String = ""

        ''' Erase variables used here
        _UpdateRecords = Nothing
        _booDataVerified = False
        _BooServerError = False

        For tIntRowLoop As Integer = 0 To Me.grdMain.RowCount - 1
            Dim tStrLineID = Me.grdMain.GetCellValue(1, tIntRowLoop).ToString().Trim()

            If tStrCurrentSet <> tStrLineID Then
                ''' Start of a new set of lines
                tStrCurrentSet = tStrLineID
                tIntIndexOfSets = tIntIndexOfSets + 1
                tIntIndexOfLines = -1

                ReDim Preserve _UpdateRecords(tIntIndexOfSets)
                _UpdateRecords(tIntIndexOfSets) = New UpdateSet
            End If

            ''' Otherwise filling in data for the existing set
            tIntIndexOfLines = tIntIndexOfLines + 1

            With _UpdateRecords(tIntIndexOfSets)
                If tIntIndexOfLines = 0 Then
                    ''' First line - Entire record
                    .District = Me.grdMain.GetCellValue(2, tIntRowLoop).ToString()
                    .Year = Me.grdMain.GetCellValue(3, tIntRowLoop).ToString()
                    .MonthID = Me.grdMain.GetCellValue(4, tIntRowLoop).ToString()
                    .ReportTitle = Me.qtbReportTitle.Text.ToString
                End If

                ReDim Preserve .LinesToUpdate(tIntIndexOfLines)

                .LinesToUpdate(tIntIndexOfLines) = New UpdateLines
                .LinesToUpdate(tIntIndexOfLines).ErrorMessage = ""
                .LinesToUpdate(tIntIndexOfLines).GridRow = tIntRowLoop
                .LinesToUpdate(tIntIndexOfLines).LineData = Me.grdMain.GetCellValue(5, tIntRowLoop).ToString()
            End With
        Next

        ' Data counts as verified only if the verification of every set leaves _BooServerError
        ' False.
        If Not IsNothing(_UpdateRecords) Then
            ''' Begin verification and check for serious errors
            For tIntLoop = 0 To UBound(_UpdateRecords)
                ''' Verify Each SET
                Call VerifyRecordSet(_UpdateRecords(tIntLoop))
            Next

            ''' Passed Verification Checks - Data Verified (now ready to save)
            If _BooServerError = False Then
                _booDataVerified = True
            End If
        End If

    End Sub

    ''' **************************************************************
    ''' Procedure: VerifyFormat003
    ''' 
    '''     Purpose: Verifies the format003 data and creates a number of
    '''              separate record sets to save
    '''  Parameters: None
    ''' **************************************************************
    Private Sub VerifyFormat003()
        ' Same grouping as VerifyFormat001: adjacent rows sharing the column 1 value form one set,
        ' and the header fields come from the set's first row.
        Dim tIntIndexOfSets As Integer = -1
        Dim tIntIndexOfLines As Integer = -1
        Dim tStrCurrentSet As String = ""

        ''' Erase variables used here
        _UpdateRecords = Nothing
        _booDataVerified = False
        _BooServerError = False

        For tIntRowLoop As Integer = 0 To Me.grdMain.RowCount - 1
            Dim tStrLineID = Me.grdMain.GetCellValue(1, tIntRowLoop).ToString().Trim()

            If tStrCurrentSet <> tStrLineID Then
                ''' Start of a new set of lines
                tStrCurrentSet = tStrLineID
                tIntIndexOfSets = tIntIndexOfSets + 1
                tIntIndexOfLines = -1

                ReDim Preserve _UpdateRecords(tIntIndexOfSets)
                _UpdateRecords(tIntIndexOfSets) = New UpdateSet
            End If

            ''' Otherwise filling in data for the existing set
            tIntIndexOfLines = tIntIndexOfLines + 1

            With _UpdateRecords(tIntIndexOfSets)
                If tIntIndexOfLines = 0 Then
                    ''' First line - Entire record
                    .District = Me.grdMain.GetCellValue(2, tIntRowLoop).ToString()
                    .Year = Me.grdMain.GetCellValue(3, tIntRowLoop).ToString()
                    .MonthID = Me.grdMain.GetCellValue(4, tIntRowLoop).ToString()
                    .ReportTitle = Me.qtbReportTitle.Text.ToString
                End If

                ReDim Preserve .LinesToUpdate(tIntIndexOfLines)

                .LinesToUpdate(tIntIndexOfLines) = New UpdateLines
                .LinesToUpdate(tIntIndexOfLines).ErrorMessage = ""
                .LinesToUpdate(tIntIndexOfLines).GridRow = tIntRowLoop
                .LinesToUpdate(tIntIndexOfLines).LineData = Me.grdMain.GetCellValue(5, tIntRowLoop).ToString()
            End With
        Next

        ' Data counts as verified only if the verification of every set leaves _BooServerError
        ' False.
        If Not IsNothing(_UpdateRecords) Then
            ''' Begin verification and check for serious errors
            For tIntLoop = 0 To UBound(_UpdateRecords)
                ''' Verify Each SET
                Call VerifyRecordSet(_UpdateRecords(tIntLoop))
            Next

            ''' Passed Verification Checks - Data Verified (now ready to save)
            If _BooServerError = False Then
                _booDataVerified = True
            End If
        End If
    End Sub
End Class
