' Shows a grid of STRS transaction records for the current employee and one reporting month and
' year, and tidies each value the user types into that grid. The year box accepts only digit keys.
' Leaving the box with a valid year calls Search. Search first checks the reporting period against
' a control record, then sets search parameters on the shared EntryPoint._STRSData object, fetches
' the records through the socket proxy and loads them into the form. Column widths start from
' defaults and are then replaced by any saved settings. A progress bar shows while a search runs.
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS

Partial Friend Class FrmSTRSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CellEndEdit chooses its rule by each column's Name string, not by these fields.
    ''' </summary>
    Friend WithEvents colRetSystem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCcClassCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCcBaseHours As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHoursPerDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExpectedPay As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colServiceType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colEarningType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colTimeBase As System.Windows.Forms.DataGridViewComboBoxColumn

#Region " Declarations "
    ' The current employee
    Private _CurrentEmployee As Employee.EMP_DATA

    ' Associated C2D_TRANSWRK record
    Private _STRSTransData() As D_STRS_TRANS
    ''' <summary>
    ''' Read by ValidateMonthYear after GetMTRANSCTL succeeds; a Nothing MtcStatus there means no
    ''' control record exists for the period.
    ''' </summary>
    Private _MTransCtlRec As M_TRANS_CTL

    ''' <summary>
    ''' TmrCloseProgress_Tick hides tspProgress only when this manager, its ProgressbarPanel and the
    ''' bar itself all exist.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar

    ''' <summary>
    ''' Search returns at once while either of these flags is True, so a second search cannot start
    ''' on top of a running one.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean


    ''' <summary>
    ''' Lets Tab, Back, Delete, Enter, any Ctrl or Alt combination, and function and navigation keys
    ''' through. Any other key is kept only when IsNumberKey accepts it and Shift is up.
    ''' </summary>
    Private Sub QtxtYear_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles qtxtYear.KeyDown
        ' no alphas
        If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Enter _
          OrElse e.Control OrElse e.Alt Then
            e.SuppressKeyPress = False
            Return
        ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
            e.SuppressKeyPress = False
            Return
        ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
            e.SuppressKeyPress = False
            Return
        End If

        ' F9 allows selection popup
        If (IsFunctionKey(e.KeyCode)) _
            OrElse (IsNavigationKey(e.KeyCode)) Then
            e.SuppressKeyPress = False
            Exit Sub
        End If

        ' Shift is checked before the digit test, so Shift+5 is blocked even though 5 is a number
        ' key.
        If e.Shift Then
            e.SuppressKeyPress = True
            'No action necessary
        Else
            e.SuppressKeyPress = Not IsNumberKey(e.KeyCode)
        End If
    End Sub
    ''' <summary>
    ''' Enter only checks the reporting period here and drops the result; the search itself runs
    ''' from the Validating handler. Handled stops the Enter character from being processed any
    ''' further.
    ''' </summary>
    Private Sub QtxtYear_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtYear.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call ValidateMonthYear()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A blank year is accepted without a search. Setting e.Cancel keeps focus in the box until the
    ''' user corrects the value.
    ''' </summary>
    Private Sub QtxtYear_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles qtxtYear.Validating
        If CoreRoutines.BlankStringValue(qtxtYear.Text) Then
            Exit Sub
        End If

        If Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("Year should be 1, 2 or 4 digits")
            e.Cancel = True

        Else
            Dim ITmp As Integer = CInt(qtxtYear.Text)
            ' Accepts values under 100 or over 1900 and passes them through getFullYear. For
            ' example, "23" and "2023" are both accepted, while "150" or "1850" gives "Year out of
            ' range".
            If ITmp < 100 Or ITmp > 1900 Then
                qtxtYear.Text = CoreRoutines.getFullYear(qtxtYear.Text)

                ' Every accepted year starts a search, so tabbing out of the box reloads the
                ' records for that period.
                Call Search()
            Else
                DisplayStatus("Year out of range")
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub TsmSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        Call Search()
    End Sub

    ''' <summary>
    ''' Validates the period, then fetches and loads the records. The two Try blocks keep a
    ''' validation error apart from a fetch error, and each shows its own message.
    ''' </summary>
    Private Sub Search()

        'If Searching is still in progress do not enter into search routine again.
        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If

        Dim ValidReportingPeriod As Boolean = False

        Try
            ValidReportingPeriod = ValidateMonthYear()
            If Not ValidReportingPeriod Then
                ' Replaces any earlier result with a one-element array before reloading the
                ' fields, so records from the previous period are not left in _STRSTransData.
                ReDim _STRSTransData(0)
                Call LoadStrsTransFields()
                Exit Sub
            End If
        Catch ex As System.Exception
            DisplayStatus("Reporting period could not be validated: " & ex.Message)
            Exit Sub
        End Try

        ' If ValidateMonthYear throws, the error is shown above and the search below does not
        ' run.
        Try

            DisplayStatus("searching ...")
            Call StartProgress()
            ' The key is the employee's district, the SSN as STRSTransID, the month from MonthID
            ' and the year as it stands in the box, which Validating may already have expanded.
            Dim strSearchKey As TELTANORSystem.Databases.RETSYS.STRSTrans.STRSTransSearchParms
            strSearchKey = New STRSTrans.STRSTransSearchParms
            strSearchKey.District = _CurrentEmployee.District
            strSearchKey.STRSTransID = _CurrentEmployee.SSN
            strSearchKey.ServicePeriodMonthMM = MonthID()
            strSearchKey.ServicePeriodYearYYYY = qtxtYear.Text

            strSearchKey.Status = ""

            ' The parameters must be placed on the shared _STRSData object before
            ' GetSTRSTransRecord is called, because the call takes no key of its own.
            EntryPoint._STRSData.SearchParms = strSearchKey

            _STRSTransData = EntryPoint._STRSData.GetSTRSTransRecord(EntryPoint._MySocketProxy)
            Call LoadStrsTransFields()

        Catch ex As Exception
            ' On a failed fetch the same one-element reset is loaded, so the form never shows a
            ' mix of old and new data.
            ReDim _STRSTransData(0)
            Call LoadStrsTransFields()
            Call CloseProgress(True)
            DisplayStatus("Search failed: " & ex.Message)
            Exit Sub
        End Try
        ' Closes the progress bar after a completed search; the catch above closes it itself, and
        ' the early return above never started it.
        Call CloseProgress(True)
        DisplayStatus("")
    End Sub

    ''' <summary>
    ''' Sets two-line headers and default widths, then lets saved widths override them column by
    ''' column.
    ''' </summary>
    Private Sub SetGridColumnWidths()
        With qgRetTrans
            ' set column widths
            Try
                .Columns("colRetContCode").HeaderText = "Contrib" & vbCrLf & "Code"
                .Columns("colRetContAmt").HeaderText = "Taxed" & vbCrLf & "Contrib Amt"
                .Columns("colBoContAmt").HeaderText = "Pre-tax/BO" & vbCrLf & "Contrib Amt"
                'New fields layout
                'RetAcctCode		MembCode	WrNo	RetBaseSalary	Units	ServBeganDate	ServEndedDate
                'HoursPerDay	    CcClassCode	CcBaseHours
                'RetRateNew		    RetRate		RetSystem
                'RetPayCode	    RetGross	ExpectedPay
                'BoContRateNew	    BoContRate
                'RetContAmt	    RetContCode	BoContAmt	ExtValidFlag
                'Status	            EarningType	ServiceType		    TimeBase

                For Each ColumnRec As DataGridViewColumn In .Columns
                    ' Any exception in this block, such as a missing column name in the header
                    ' lines, is swallowed and leaves the remaining defaults unset.
                    ColumnRec.Width = DefaultColumnWidth(ColumnRec.Name)
                Next
            Catch ex As Exception
                'ignore
            End Try
        End With
        'Set the column widths to saved column width settings if they exist.
        If CInt(SettingsSTRSFormColCount) > 0 Then
            For iCol As Int32 = 0 To qgRetTrans.Columns.Count - 1
                If iCol <= SettingsSTRSFormColWidths.Length - 1 Then
                    If IsNumeric(SettingsSTRSFormColWidths(iCol)) AndAlso CInt(SettingsSTRSFormColWidths(iCol)) > 0 Then
                        qgRetTrans.Columns(iCol).Width = CInt(SettingsSTRSFormColWidths(iCol))
                    End If
                End If

            Next


        Else
            ' With no saved count, the defaults just applied are saved, so later sessions start
            ' from them.
            SaveColumnWidths()
        End If
    End Sub


    ''' <summary>
    ''' Returns False and clears the form mode when the control record cannot be read or has no
    ''' status; the second case also shows a message in qlRTStatus. Otherwise it shows the period
    ''' status and returns True.
    ''' </summary>
    Private Function ValidateMonthYear() As Boolean

        DisplayStatus("Validating reporting period ...")
        If Not GetMTRANSCTL() Then
            Mode = DATA_FORM_MODE.NO_MODE
            qlRTStatus.Text = ""
            DisplayStatus("")
            Return False
        Else
            If _MTransCtlRec.MtcStatus Is Nothing Then
                Mode = DATA_FORM_MODE.NO_MODE
                qlRTStatus.Text = "Reporting Period control not established"
                DisplayStatus("")
                Return False

            End If
        End If

        Call ShowMTRANSCTLStatus()
        DisplayStatus("")
        Return True
    End Function
#End Region

    ''' <summary>
    ''' The timer switches itself off first, so each start of the timer hides the bar once.
    ''' </summary>
    Private Sub TmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick
        Try

            tmrCloseProgress.Enabled = False
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then
                Exit Sub
            End If
            tspProgress.Visible = False
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the edited cell by column name. A value that fails its column's check becomes an
    ''' empty string rather than being rejected, and EndEdit then commits the result.
    ''' </summary>
    Private Sub QgRetTrans_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles qgRetTrans.CellEndEdit
        Dim iRowIdx As Int32 = e.RowIndex
        Dim iColIdx As Int32 = e.ColumnIndex
        Dim Cell As DataGridViewCell = qgRetTrans.Rows(iRowIdx).Cells(iColIdx)
        Dim sColName As String = Cell.OwningColumn.Name

        With qgRetTrans
            Select Case sColName
                Case "colMembCode"
                    If Not IsNumeric(Cell.Value) Then
                        Cell.Value = ""
                    Else
                        Dim ITmp As Integer = CInt(Cell.Value.ToString)
                        If ITmp >= 0 Then
                            Cell.Value = CoreRoutines.GetFixedLengthString(ITmp.ToString, 2, "0"c, False)
                        Else
                            Cell.Value = ""
                        End If

                    End If
                ' These code columns are handled the same way as colMembCode: numbers of zero or
                ' more are fixed to length 2 with "0" as the fill character, and anything else is
                ' cleared.
                Case "colRetAcctCode", "colRetPayCode", "colRetContCode", "colCcClassCode"
                    If Not IsNumeric(Cell.Value) Then
                        Cell.Value = ""
                    Else
                        Dim ITmp As Integer = CInt(Cell.Value.ToString)
                        If ITmp >= 0 Then
                            Cell.Value = CoreRoutines.GetFixedLengthString(ITmp.ToString, 2, "0"c, False)
                        Else
                            Cell.Value = ""
                        End If
                    End If

                ' Trims and uppercases the value, then keeps it only when it is A, I, X1, X2 or
                ' X3. For example, " x2 " becomes "X2" and "B" becomes empty.
                Case "colStatus"    '	Contrib S1A, S1I, S1X1, S1X2, S#X3		
                    If Cell.Value Is Nothing Then
                        Cell.Value = ""
                        Exit Select
                    End If
                    Dim sTmp As String = Cell.Value.ToString.ToUpper.Trim
                    If sTmp <> "A" AndAlso sTmp <> "I" AndAlso sTmp <> "X1" AndAlso sTmp <> "X2" AndAlso sTmp <> "X3" Then
                        Cell.Value = ""
                    Else
                        Cell.Value = sTmp
                    End If
                ' A number too large for Integer, such as "3000000000", raises OverflowException,
                ' and the cell is cleared instead.
                Case "colWrNo"      ' pad to 8 long
                    If Not IsNumeric(Cell.Value) Then
                        Cell.Value = ""
                    Else
                        Dim ITmp As Integer
                        Try
                            ITmp = CInt(Cell.Value.ToString)
                        Catch ex As OverflowException
                            Cell.Value = ""
                            Exit Select
                        End Try
                        Cell.Value = CoreRoutines.GetFixedLengthString(ITmp.ToString, 8, "0"c, False)
                    End If
                ' Valid dates are rewritten in the current culture's short date form, so
                ' "2024-03-05" becomes the local short form of that date.
                Case "colServBeganDate", "colServEndedDate"
                    If Cell.Value Is Nothing OrElse Not IsDate(Cell.Value.ToString) Then
                        Cell.Value = ""
                    Else
                        Dim DtTmp As Date = CDate(Cell.Value.ToString)
                        Cell.Value = DtTmp.ToShortDateString
                    End If
                ' Combo box columns take their values from their lists and need no clean-up.
                Case "colExpectedPay", "colServiceType", "colEarningType", "colTimeBase"

                ' Amounts and hours are shown with two decimals and thousands separators. For
                ' example, 1234.5 becomes "1,234.50".
                Case "colBoContAmt", "colRetContAmt", "colRetGross", "colCcBaseHours", "colHoursPerDay"        ' 2 decimal 	
                    If Not IsNumeric(Cell.Value) Then
                        Cell.Value = ""
                    Else
                        Try
                            Dim dTmp As Double
                            If Double.TryParse(Cell.Value.ToString, dTmp) Then
                                Cell.Value = Format(dTmp, "#,##0.00")

                            Else
                                Cell.Value = ""
                            End If
                        Catch ex As Exception
                            'ignore
                        End Try

                    End If
                ' Salary, rate and unit values use the same two-decimal format as the amounts
                ' above.
                Case "colRetBaseSalary", "colRetRate", "colUnits", "colBoContRate"      ' 2 decimal
                    If Not IsNumeric(Cell.Value) Then
                        Cell.Value = ""
                    Else
                        Try
                            Dim dTmp As Double
                            If Double.TryParse(Cell.Value.ToString, dTmp) Then
                                Cell.Value = Format(dTmp, "#,##0.00")
                            Else
                                Cell.Value = ""
                            End If
                        Catch ex As Exception
                            'ignore
                        End Try

                    End If
                Case "colExtValidFlag"

                ' When the server data type is QDBI or the USERSEC_DSTRECVH option is enabled, the
                ' four-decimal rate also fills colRetRate in the same row. For example, 10.25678
                ' gives "10.2568" here and "10.26" in colRetRate, and an invalid entry clears both
                ' cells. Otherwise only this cell is formatted.
                Case "colRetRateNew"         'QDBI 4 decimals
                    If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled = True Then
                        ' 4 decimals
                        If Not IsNumeric(Cell.Value) Then
                            Cell.Value = ""
                            .SetCellValue(.Columns("colRetRate").Index, iRowIdx, "")
                        Else
                            Try
                                Dim dTmp As Double
                                If Double.TryParse(Cell.Value.ToString, dTmp) Then
                                    Cell.Value = Format(dTmp, "##0.0000")
                                    .SetCellValue(.Columns("colRetRate").Index, iRowIdx, Format(dTmp, "##0.00"))
                                Else
                                    Cell.Value = ""
                                    .SetCellValue(.Columns("colRetRate").Index, iRowIdx, "")
                                End If
                            Catch ex As Exception
                                'ignore
                            End Try

                        End If
                    Else
                        If Not IsNumeric(Cell.Value) Then
                            Cell.Value = ""
                        Else
                            Try
                                Dim dTmp As Double
                                If Double.TryParse(Cell.Value.ToString, dTmp) Then
                                    Cell.Value = Format(dTmp, "##0.0000")
                                Else
                                    Cell.Value = ""
                                End If
                            Catch ex As Exception
                                'ignore
                            End Try

                        End If
                    End If
                ' Follows the same rule as colRetRateNew, but the two-decimal copy goes to
                ' colBoContRate.
                Case "colBoContRateNew"         'QDBI 4 decimals
                    If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled = True Then
                        ' 4 decimals
                        If Not IsNumeric(Cell.Value) Then
                            Cell.Value = ""
                            .SetCellValue(.Columns("colBoContRate").Index, iRowIdx, "")
                        Else
                            Try
                                Dim dTmp As Double
                                If Double.TryParse(Cell.Value.ToString, dTmp) Then
                                    Cell.Value = Format(dTmp, "##0.0000")
                                    .SetCellValue(.Columns("colBoContRate").Index, iRowIdx, Format(dTmp, "##0.00"))
                                Else
                                    Cell.Value = ""
                                    .SetCellValue(.Columns("colBoContRate").Index, iRowIdx, "")
                                End If
                            Catch ex As Exception
                                'ignore
                            End Try

                        End If
                    Else
                        If Not IsNumeric(Cell.Value) Then
                            Cell.Value = ""
                        Else
                            Try
                                Dim dTmp As Double
                                If Double.TryParse(Cell.Value.ToString, dTmp) Then
                                    Cell.Value = Format(dTmp, "##0.0000")
                                Else
                                    Cell.Value = ""
                                End If
                            Catch ex As Exception
                                'ignore
                            End Try

                        End If
                    End If
                ' PadLeft only pads and never cuts, so "7" becomes "07" but "123" stays "123".
                Case "colRetSystem"
                    ' 2 digits
                    If Not IsNumeric(Cell.Value) Then
                        Cell.Value = ""
                    Else
                        Dim ITmp As Integer
                        Try
                            ITmp = CInt(Cell.Value.ToString)
                        Catch ex As OverflowException
                            Cell.Value = ""
                            Exit Select
                        End Try
                        Cell.Value = ITmp.ToString.PadLeft(2, "0"c)
                    End If

            End Select
            ' rebind to the cell
            .EndEdit()
        End With
    End Sub

    Private Sub QgRetTrans_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles qgRetTrans.CellFormatting
    End Sub
End Class
