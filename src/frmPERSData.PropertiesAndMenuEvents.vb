' Provides the properties and menu and toolbar handlers for a Windows Forms screen that shows one
' employee's transaction records in the grid qgRetTrans. Setting CurrentEmployee can ask before
' discarding unsaved edits, then stores the record, rebuilds the form's identity from the SSN and
' mode, and calls DisplayData followed by Search. Setting Mode forces view-only unless the link
' node's security flag is "W", then refreshes the mode display and field enabling.
' LoadPersTransField fills one grid row from a record and keeps that record in the row's Tag so it
' can be posted later. Most menu items and toolbar buttons call the same routines, so both paths
' behave alike.
#Region "Imports"

Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Printing
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.RETSYS
Imports System.Data.SqlClient
Imports System.Threading
Imports System.ComponentModel
Imports TELTANORSystem.Controls
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase.TELTANORDataRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines.ImportSpecifierFileTypes
Imports TELTANORSystem.Databases.RETSYS.XMLBulkSection
Imports TELTANORSystem.TELTANORNetRestClients

#End Region

Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form


#Region "Private constants"

#End Region

#Region "Private variables"
#End Region

#Region "Public Properties"
    Public Property CallingNode As LinkNode
        Get
            Return Me._CallingNode
        End Get
        Set(ByVal value As LinkNode)
            Me._CallingNode = value
        End Set
    End Property
    ''' <summary>
    ''' Shared, so one count serves every open instance of this form; the getter and setter only
    ''' pass through to _InstanceCount.
    ''' </summary>
    Public Shared Property InstanceCount As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property
    Public Property CurrentEmployee As EMP_DATA
        Get
            Return Me._CurrentEmployee
        End Get
        Set(ByVal value As EMP_DATA)
            With Me

                'See if we are allowed to set the value
                If Me._CurrentEmployee.SSN Is Nothing Then GoTo DoIt
                ' Assigning the same SSN again also skips the prompt, so the current employee can
                ' be refreshed without a question.
                If Me._CurrentEmployee.SSN = value.SSN Then GoTo DoIt
                'Dont set if the employee is actually being changed
                If Me._IsLoaded AndAlso Me._IsDirty Then
                    Dim DR As DialogResult = MessageBox.Show("Changes have not been saved." & vbNewLine & "Change employee and lose changes?", _
                                                             "Confirm Lose Changes", _
                                                             MessageBoxButtons.OKCancel, _
                                                             MessageBoxIcon.Question, _
                                                             MessageBoxDefaultButton.Button2)
                    Select Case DR
                        Case DialogResult.Cancel
                            ' Cancel leaves the employee, _MyID and the display exactly as they
                            ' were.
                            Exit Property
                        Case Else
                            'Do nothing and continue
                    End Select
                End If
                'OK set the value
DoIt:           Me._CurrentEmployee = value
                ' Uses the same format as the ID getter; for example, an SSN S in ViewOnlyMode
                ' gives S followed by "ViewOnlyMode".
                Me._MyID = value.SSN & Me.Mode.ToString
                ' DisplayData runs before Search, so both always act on the record just stored.
                Me.DisplayData()
                Me.Search()
            End With
        End Set
    End Property
    Public Property Mode As DATA_FORM_MODE
        Get
            'Get the screen mode
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            'Dont let them set a mode they aren't allowed to see
            If Value <> DATA_FORM_MODE.ViewOnlyMode AndAlso Not Me._MyLinkNode.SecurityFlag = "W" Then
                ' Any mode other than view-only needs write access ("W") on _MyLinkNode; without
                ' it the request is quietly downgraded and no error is raised.
                Value = DATA_FORM_MODE.ViewOnlyMode
            End If
            'Set the screen mode
            _MyMode = Value
            ' Both refresh calls run after _MyMode is stored, so they see the final mode,
            ' including a forced downgrade.
            Call DisplayMode()
            'Enable the correct controls for this screen mode
            Call EnableDisableFields()
        End Set
    End Property
    Public Property ID As String
        Get
            Try
                ' The value is rebuilt from CurrentEmployee and Mode on each read rather than
                ' taken from _MyID; any exception while building it returns Nothing.
                Return Me.CurrentEmployee.SSN & Me.Mode.ToString
            Catch
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            ' This sets only _MyID, which the getter does not read, so a value written here is not
            ' what ID later returns.
            Me._MyID = value
        End Set
    End Property
#End Region

#Region "Private cosmetic properties"
#End Region


#Region "Private Methods"

    'This proceedure is used to load the data grid with the record specified
    Private Sub LoadPersTransField(ByVal row As Integer, ByVal dpt As D_PERS_TRANS, Optional ByVal BlankRow As Boolean = False)
        ' Fills every column of grid row "row" from dpt by column name. With BlankRow set, zero
        ' amounts, service year and month, and audit date appear empty instead of "0", which gives
        ' an empty entry line.
        With Me.qgRetTrans
            Dim tempTime As String = ""
            'Gather all the appropriate values
            Dim tStr As String
            'Store the row values
            .Rows(row).Tag = dpt  'This is where we save the record for posting later
            .SetCellValue(.Columns("colRowNumber").Index, row, CStr(row))
            ' The sort key is the status fixed to 2 characters padded with spaces, followed by the
            ' sequence number fixed to 3 characters padded with zeros, so sorting the text groups
            ' rows by status and then by sequence.
            tStr = GetFixedLengthString(dpt.DptStatus, 2, " "c, True) & GetFixedLengthString(CStr(dpt.DptSeqNo), 3, "0"c, False)
            .SetCellValue(.Columns("colSort").Index, row, tStr)
            .SetCellValue(.Columns("colSeqNo").Index, row, CStr(dpt.DptSeqNo))
            .SetCellValue(.Columns("colStatus").Index, row, dpt.DptStatus)
            .SetCellValue(.Columns("colPersCoverageCode").Index, row, dpt.DptPersCoverageCode)
            ' This pattern repeats for each amount: zero shows "0", or blank on a blank row, and
            ' any other value is shown with two decimals, so 1234.5 shows as "1234.50".
            If dpt.DptUnits = 0.0 Then
                .SetCellValue(.Columns("colUnits").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colUnits").Index, row, Format(dpt.DptUnits, "0.00"))
            End If
            If dpt.DptRetBaseSalary = 0.0 Then
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, Format(dpt.DptRetBaseSalary, "0.00"))
            End If
            .SetCellValue(.Columns("colRetPayCode").Index, row, dpt.DptRetPayCode)
            If dpt.DptRetGross = 0 Then
                .SetCellValue(.Columns("colRetGross").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colRetGross").Index, row, Format(dpt.DptRetGross, "0.00"))
            End If
            If dpt.DptRetRate = 0 Then
                .SetCellValue(.Columns("colRetRate").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colRetRate").Index, row, Format(dpt.DptRetRate, "0.00"))
            End If

            .SetCellValue(.Columns("colRetContCode").Index, row, dpt.DptRetContCode)
            If dpt.DptRetContAmt = 0 Then
                .SetCellValue(.Columns("colRetContAmt").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colRetContAmt").Index, row, Format(dpt.DptRetContAmt, "0.00"))
            End If
            If dpt.DptSurvBen = 0 Then
                .SetCellValue(.Columns("colSurvBen").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colSurvBen").Index, row, Format(dpt.DptSurvBen, "0.00"))
            End If
            .SetCellValue(.Columns("colBoContCode").Index, row, dpt.DptBoContCode)
            If dpt.DptBoContAmt = 0 Then
                .SetCellValue(.Columns("colBoContAmt").Index, row, CStr(IIf(BlankRow, "", "0")))
            Else
                .SetCellValue(.Columns("colBoContAmt").Index, row, Format(dpt.DptBoContAmt, "0.00"))
            End If
            .SetCellValue(.Columns("colWorkSched").Index, row, dpt.DptWorkSched)
            If IsNothing(dpt.DptServYear) Then
                .SetCellValue(.Columns("colServYear").Index, row, "")
            Else
                ' BlankRow still wins over a year that is present, so a blank row never shows a
                ' service year.
                .SetCellValue(.Columns("colServYear").Index, row, CStr(IIf(BlankRow, "", dpt.DptServYear)))
            End If
            .SetCellValue(.Columns("colServMonth").Index, row, CStr(IIf(BlankRow, "", dpt.DptServMonth)))
            .SetCellValue(.Columns("colWrNo").Index, row, dpt.DptWrNo)
            .SetCellValue(.Columns("colWrNo2").Index, row, dpt.DptWrNo2)
            .SetCellValue(.Columns("colAuditID").Index, row, dpt.DptAuditId)
            ' A zero audit date is shown as empty rather than as a real date.
            .SetCellValue(.Columns("colAuditDate").Index, row, IIf(BlankRow OrElse isZeroDate(dpt.DptAuditDate), "", dpt.DptAuditDate.ToShortDateString))
            ' An exception anywhere in this block stops the remaining cells in it from being set,
            ' including service dates, purchase amount, flags and service-type cells, and the
            ' error is not reported.
            Try
                ' The flag is trimmed before comparing, so "**" with surrounding spaces still
                ' checks the box.
                If dpt.DptExtValidFlag.Trim = "**" Then
                    .SetCellValue(.Columns("colExtValidFlag").Index, row, True)
                Else
                    .SetCellValue(.Columns("colExtValidFlag").Index, row, False)
                End If
                .SetCellValue(.Columns("colServBegDate").Index, row, modGlobal.getMMDDYYYYDateFromDate(dpt.DptServBegDate))
                .SetCellValue(.Columns("colServEndDate").Index, row, modGlobal.getMMDDYYYYDateFromDate(dpt.DptServEndDate))
                If dpt.DptPuContAmt = 0 Then
                    .SetCellValue(.Columns("colPuContAmt").Index, row, CStr(IIf(BlankRow, "", "0")))
                Else
                    .SetCellValue(.Columns("colPuContAmt").Index, row, Format(dpt.DptPuContAmt, "0.00"))
                End If
                Try
                    ' The first 2 characters of DptMiscFlags go to colMiscFlags and characters 3
                    ' through 20 go to colMiscFlags2; if either step fails, that cell is set to
                    ' empty.
                    .SetCellValue(.Columns("colMiscFlags").Index, row, Mid(dpt.DptMiscFlags, 1, 2))
                Catch ex As Exception
                    .SetCellValue(.Columns("colMiscFlags").Index, row, String.Empty)
                End Try

                Try
                    .SetCellValue(.Columns("colMiscFlags2").Index, row, Mid(dpt.DptMiscFlags, 3, 18))
                Catch ex As Exception
                    .SetCellValue(.Columns("colMiscFlags2").Index, row, String.Empty)
                End Try

                .SetCellValue(.Columns("colScCat").Index, row, dpt.DptScCat)
                .SetCellValue(.Columns("colapptid").Index, row, dpt.DptApptId)
                .SetCellValue(.Columns("colScType").Index, row, dpt.DptScType)
                ' colOrgSCType receives the same loaded service type as colScType, so the two
                ' start out equal.
                .SetCellValue(.Columns("colOrgSCType").Index, row, dpt.DptScType)
                ' Called once for each row loaded, with that row's service type and category.
                Call SeeIfSCTypeIsInCombo(dpt.DptScType, dpt.DptScCat)
            Catch ex As Exception
                'Do Nothing
            End Try

            tempTime = HPTimeToStr(dpt.DptAuditTime, True, True, "")
            .SetCellValue(.Columns("colAuditTime").Index, row, tempTime)
            ' Rows with status "I" are read-only as a whole, not just cell by cell.
            If dpt.DptStatus = "I" Then
                .Rows(row).ReadOnly = True
            Else
                .Rows(row).ReadOnly = False
            End If
            Try
                ' A row is shown when its record is tagged "New", its status is not "I", or
                ' _ShowInactive is set. If dpt.Tag is Nothing, ToString throws, and the Catch
                ' skips both the visibility and the cell locks below.
                If dpt.Tag.ToString = "New" OrElse dpt.DptStatus <> "I" OrElse _ShowInactive Then
                    .Rows(row).Visible = True
                Else
                    .Rows(row).Visible = False
                End If

                ' The status cell is locked when the status is "I" or the literal "new".
                .Rows(row).Cells("colStatus").ReadOnly = dpt.DptStatus = "I" Or dpt.DptStatus = "new"
                ' Audit, row number, sequence and category cells are locked on every row, whatever
                ' the status.
                .Rows(row).Cells("colAuditDate").ReadOnly = True
                .Rows(row).Cells("colAuditTime").ReadOnly = True
                .Rows(row).Cells("colAuditID").ReadOnly = True
                .Rows(row).Cells("colRowNumber").ReadOnly = True
                .Rows(row).Cells("colSeqNo").ReadOnly = True
                .Rows(row).Cells("colScCat").ReadOnly = True


            Catch
                'intentionally do nothing
            End Try
        End With
    End Sub

#End Region

#Region "Event handlers"
    Private Sub mnuImportData_Click(sender As Object, e As EventArgs) Handles mnuImportData.Click, tsbImportData.Click
        ' The wait cursor doubles as a busy flag, so a second click during an import is ignored.
        ' Import errors are shown to the user, and Finally always restores the cursor.
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Call BulkImport()
        Catch ex As Exception
            MessageBox.Show("The import did not complete and may be partial." & vbNewLine & ex.Message, _
                            "Import Data", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The menu Close goes through CloseForm with the sender, while the toolbar Close below calls
    ''' Me.Close directly.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub

    ''' <summary>
    ''' Each first, previous, next and last toolbar button and menu item calls the matching
    ''' Show...Employee routine.
    ''' </summary>
    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsbLast.Click
        Call ShowLastEmployee()
    End Sub
    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click
        Call ShowFirstEmployee()
    End Sub
    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsbNext.Click
        Call ShowNextEmployee()
    End Sub
    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsbPrevious.Click
        Call ShowPreviousEmployee()
    End Sub
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub
    Private Sub tsmFirst_Click(sender As Object, e As EventArgs) Handles tsmFirst.Click
        Call ShowFirstEmployee()
    End Sub
    Private Sub tsmPrevious_Click(sender As Object, e As EventArgs) Handles tsmPrevious.Click
        Call ShowPreviousEmployee()
    End Sub
    Private Sub tsmNext_Click(sender As Object, e As EventArgs) Handles tsmNext.Click
        Call ShowNextEmployee()
    End Sub
    Private Sub tsmLast_Click(sender As Object, e As EventArgs) Handles tsmLast.Click
        Call ShowLastEmployee()
    End Sub
    ''' <summary>
    ''' Me.Close runs right after SaveData returns; the save-and-close menu item does the same.
    ''' </summary>
    Private Sub tsbSaveClose_Click(sender As Object, e As EventArgs) Handles tsbSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub
    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub
    ''' <summary>
    ''' The menu item and the toolbar button both output the contents of the transaction grid.
    ''' </summary>
    Private Sub tsmOutputGrid_Click(sender As Object, e As EventArgs) Handles tsmOutputGrid.Click, tsbOutputGrid.Click
        Me.qgRetTrans.OutputGrid()
    End Sub
    Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsbPrintForm.Click
        Call PrintForm()
    End Sub
    Private Sub tsmPrint_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click
        Call PrintForm()
    End Sub
    Private Sub tsmSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click
        SaveData(Nothing)
    End Sub
    Private Sub tsmSaveClose_Click(sender As Object, e As EventArgs) Handles tsmSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub
    Private Sub tsbPrintForm_MouseEnter(sender As Object, e As EventArgs) Handles tsmFile.MouseEnter, _
        tsbFirst.MouseEnter, tsbPrevious.MouseEnter, tsbNext.MouseEnter, tsbLast.MouseEnter, _
        tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, _
        tsmOptions.MouseEnter
        ' When the setting is on, moving the mouse over any listed menu or toolbar item activates
        ' this form.
        If SettingsActivateWindowOnMouseHover Then Me.Activate()
    End Sub
    Private Sub qtxtYear_Enter(sender As Object, e As EventArgs) Handles qtxtYear.Enter
        qtxtYear.SelectAll()
    End Sub
    Private Sub qtxtYear_KeyDown(sender As Object, e As KeyEventArgs) Handles qtxtYear.KeyDown
        ' Accepts editing keys, Enter, Tab, function and navigation keys, and any key held with
        ' Ctrl or Alt. Any other key held with Shift is blocked. Everything else passes only if it
        ' is a number key, so "7" goes through while "A" and Shift+5 are suppressed.
        If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Enter OrElse e.Control OrElse e.Alt Then
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
            e.SuppressKeyPress = False
        ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
            e.SuppressKeyPress = False
        ElseIf IsFunctionKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf IsNavigationKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf e.Shift Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = Not IsNumberKey(e.KeyCode)
        End If
    End Sub
    Private Sub qtxtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles qtxtYear.KeyPress
        ' Enter runs the month and year check, and Handled stops the key from being processed
        ' further by the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call ValidateMonthYear()
            e.Handled = True
        End If
    End Sub
    Private Sub tsmSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        ' The search menu item and the search toolbar button both run Search.
        Call Search()
    End Sub
    Private Sub tmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick
        Try
            ' The timer is disabled first, so each start hides the progress item at most once; the
            ' hide is skipped when the status strip manager, its progress panel or tspProgress is
            ' missing, and any error is ignored.
            tmrCloseProgress.Enabled = False
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Exit Sub
            tspProgress.Visible = False
        Catch
            'Ignore and continue
        End Try
    End Sub

#End Region

#Region "Designer Variables"
#End Region

End Class
