' Handles the month and cycle pickers, the reporting-period control records, the progress bar, the
' SSN toggle, column widths and row copying for the transaction grid. Committing a month reloads
' the cycle combo and then runs the cycle handler, which normalizes the year text and calls
' Search. DecrementMonthID steps back one cycle through the same path. TransCtlDataRcvd rebuilds
' _OriginalDic from the received control records and clears _GettingData. The _LoadingDefaults
' flag makes the cycle handler skip its search.
Option Explicit On
Option Strict On

Imports SolteZa.Employee.EMP_DATA
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class FrmSTRSData
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When Nothing, Description falls back to _DEFAULTDESC; otherwise its trimmed description is
    ''' used.
    ''' </summary>
    Private _MyLinkNode As LinkNode


    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind its status-message event;
    ''' TransCtlDataRcvd unhooks the records-done event itself.
    ''' </summary>
    Private WithEvents MTransCtl As MTransCtl

    ''' <summary>
    ''' Set on a numeric key down and cleared on key up and on lost focus.
    ''' </summary>
    Private _qcboMonth_KeyIsDown As Boolean
    ''' <summary>
    ''' While True, QcboMonthID_SelectionChangeCommitted returns at once without searching.
    ''' </summary>
    Private _LoadingDefaults As Boolean

    ''' <summary>
    ''' Keyed by the full year text followed by the month text; when several records share a key,
    ''' only the first one is kept.
    ''' </summary>
    Private _OriginalDic As Dictionary(Of String, M_TRANS_CTL)

    ''' <summary>
    ''' Runs when the records-done notification fires and removes its own handler, so it runs once
    ''' per subscription. A failed read of the requested records is swallowed and treated as no
    ''' data. Whatever happens, Finally resets the dirty flag and clears _GettingData.
    ''' </summary>
    Private Sub TransCtlDataRcvd()
        Dim ListOfMTransCtls As M_TRANS_CTL() = Nothing

        Try


            ' The dictionary is replaced before anything else, so an empty or failed result leaves
            ' it empty rather than holding the previous period's records.
            _OriginalDic = New Dictionary(Of String, M_TRANS_CTL)

            RemoveHandler MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
            Try
                ListOfMTransCtls = MTransCtl.Requested_MTransCtlMultipleData
            Catch
            End Try

            ' Exit Sub inside the Try still runs the Finally block.
            If ListOfMTransCtls Is Nothing OrElse ListOfMTransCtls.Length = 0 Then Exit Sub

            For Each MTransCtlRec As M_TRANS_CTL In ListOfMTransCtls
                ' Records with a blank year or month cannot form a key and are skipped.
                If Trim(MTransCtlRec.MtcRepYear) = "" OrElse Trim(MTransCtlRec.MtcRepMonth) = "" Then Continue For
                Dim Y As String = getFullYear(MTransCtlRec.MtcRepYear)
                Dim M As String = MTransCtlRec.MtcRepMonth
                Dim K As String = Y & M
                If Not _OriginalDic.ContainsKey(K) Then _OriginalDic.Add(K, MTransCtlRec)
            Next
        Catch ex As Exception
        Finally
            ResetDirtyFlag()
            _GettingData = False
        End Try
    End Sub

    ''' <summary>
    ''' Maps the status code to the form mode and label: Nothing or an empty string gives NoData
    ''' with a "not established" message, "C" gives NoData, and "O" or "R" gives Normal. Any other
    ''' code leaves both unchanged.
    ''' </summary>
    Private Sub ShowMTRANSCTLStatus()
        Dim Stat As String = _MTransCtlRec.MtcStatus

        If Stat = Nothing Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.NoData
            qlRTStatus.Text = "Reporting Period control not established"

        ElseIf Stat = "C" Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.NoData
            qlRTStatus.Text = "Closed"

        ElseIf Stat = "O" Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.Normal
            qlRTStatus.Text = "Open"

        ElseIf Stat = "R" Then
            Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.Normal
            qlRTStatus.Text = "Reopened"

        End If


    End Sub


    Private Sub QcboMonth_KeyDown(sender As Object, e As KeyEventArgs) Handles qcboMonth.KeyDown
        If IsNumberKey(e.KeyCode) Then _qcboMonth_KeyIsDown = True

    End Sub
    ''' <summary>
    ''' Search runs on every key release, whatever key was pressed.
    ''' </summary>
    Private Sub QcboMonth_KeyUp(sender As Object, e As KeyEventArgs) Handles qcboMonth.KeyUp
        _qcboMonth_KeyIsDown = False

        Search()

    End Sub

    Private Sub QcboMonth_LostFocus(sender As Object, e As EventArgs) Handles qcboMonth.LostFocus
        _qcboMonth_KeyIsDown = False

    End Sub

    ''' <summary>
    ''' Keeps the current cycle index across the reload of the cycle combo, using 0 when nothing was
    ''' selected. With a month index below 13, a cycle index above 6 is reset to 0; for example,
    ''' month 5 with cycle 8 becomes cycle 0. The call to the cycle handler then runs the search.
    ''' Any exception, such as an index beyond the reloaded list, is swallowed and no search
    ''' happens.
    ''' </summary>
    Private Sub QcboMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonth.SelectionChangeCommitted
        Try

            Dim cycles As Integer = qcboMonthID.SelectedIndex
            If cycles < 0 Then cycles = 0
            LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            If qcboMonth.SelectedIndex < 13 AndAlso cycles > 6 Then cycles = 0

            qcboMonthID.SelectedIndex = cycles

            QcboMonthID_SelectionChangeCommitted(Nothing, New EventArgs())
        Catch ex As Exception

        End Try
    End Sub
    Private Sub QcboMonthID_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonthID.SelectionChangeCommitted
        If _LoadingDefaults Then Return

        ' The loop returns without searching if the year is not numeric. It calls getFullYear
        ' until the text has at least four characters.
        If qcboMonthID.SelectedIndex < 0 Then Return
        Do
            If Not IsNumeric(qtxtYear.Text) Then Return
            If qtxtYear.Text.Length >= 4 Then Exit Do
            qtxtYear.Text = getFullYear(qtxtYear.Text)
        Loop
        Search()
    End Sub

    ''' <summary>
    ''' Converts the zero-based month index to its one-based number and makes it two characters
    ''' long, using '0' as the fill character.
    ''' </summary>
    Private Function Month() As String
        Return CoreRoutines.GetFixedLengthString((qcboMonth.SelectedIndex + 1).ToString, 2, "0"c, False)
    End Function

    ''' <summary>
    ''' Takes the first two characters of the cycle combo text.
    ''' </summary>
    Private Function MonthID() As String
        Return Mid(qcboMonthID.Text, 1, 2)
    End Function

    ''' <summary>
    ''' Does nothing unless the status manager, its progress panel and the bar all exist. The bar is
    ''' reset to 0 in Blocks style before switching to Marquee. Errors are ignored.
    ''' </summary>
    Private Sub StartProgress()
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Exit Sub

            tspProgress.Style = ProgressBarStyle.Blocks
            tspProgress.Value = 0

            tspProgress.Style = ProgressBarStyle.Marquee
            tspProgress.Visible = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With Peg the bar shows full. Hiding the bar is left to tmrCloseProgress, which is disabled
    ''' if anything here throws.
    ''' </summary>
    Private Sub CloseProgress(Optional Peg As Boolean = True)
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then Exit Sub

            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100

            tmrCloseProgress.Enabled = True
        Catch
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Converts the employee pool entry at IDX into an EMP_DATA structure.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        EDFromEmployeePoolArray = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))

    End Function


    Private Sub BtnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    ''' <summary>
    ''' Keeps the caption's visibility and the button text in step, so the button always names the
    ''' next action.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub


    Private Sub SaveColumnWidths()
        Dim I As Integer

        I = qgRetTrans.Columns.Count

        SettingsSTRSFormColCount = I.ToString


        ReDim SettingsSTRSFormColWidths(0 To qgRetTrans.Columns.Count - 1)
        For I = 0 To qgRetTrans.Columns.Count - 1
            SettingsSTRSFormColWidths(I) = qgRetTrans.Columns(I).Width.ToString
        Next

    End Sub

    ''' <summary>
    ''' Copies every field from dstOrig into dst. The status is copied only when SkipStatus is
    ''' False, so by default dst keeps its own status.
    ''' </summary>
    Private Sub FillDstFromOrig(ByRef dstOrig As D_STRS_TRANS, ByRef dst As D_STRS_TRANS, Optional SkipStatus As Boolean = True)

        dst.DstAuditDate = dstOrig.DstAuditDate
        dst.DstAuditId = dstOrig.DstAuditId
        dst.DstAuditTime = dstOrig.DstAuditTime
        dst.DstBoContAmt = dstOrig.DstBoContAmt
        dst.DstBoContRate = dstOrig.DstBoContRate
        dst.DstCcBaseHours = dstOrig.DstCcBaseHours
        dst.DstCcClassCode = dstOrig.DstCcClassCode
        dst.DstDiNo = dstOrig.DstDiNo
        dst.DstMembCode = dstOrig.DstMembCode
        dst.DstRepMonth = dstOrig.DstRepMonth
        dst.DstRepYear = dstOrig.DstRepYear
        dst.DstRetAcctCode = dstOrig.DstRetAcctCode
        dst.DstRetBaseSalary = dstOrig.DstRetBaseSalary
        dst.DstRetContAmt = dstOrig.DstRetContAmt
        dst.DstRetContCode = dstOrig.DstRetContCode
        dst.DstRetGross = dstOrig.DstRetGross
        dst.DstRetPayCode = dstOrig.DstRetPayCode
        dst.DstRetRate = dstOrig.DstRetRate
        dst.DstSeqNo = dstOrig.DstSeqNo
        dst.DstServBeganDate = dstOrig.DstServBeganDate
        dst.DstServEndedDate = dstOrig.DstServEndedDate
        dst.DstSsn = dstOrig.DstSsn
        dst.DstSsn0 = dstOrig.DstSsn0
        dst.DstSsn02 = dstOrig.DstSsn02
        dst.DstSsn2 = dstOrig.DstSsn2
        dst.DstExpectPayPeriod = dstOrig.DstExpectPayPeriod
        dst.DstServiceType = dstOrig.DstServiceType
        dst.DstEarningsType = dstOrig.DstEarningsType
        dst.DstTimeBase = dstOrig.DstTimeBase

        If SkipStatus = False Then dst.DstStatus = dstOrig.DstStatus

        dst.DstUnits = dstOrig.DstUnits
        dst.DstWrNo = dstOrig.DstWrNo
    End Sub

    Private ReadOnly _DEFAULTDESC As String

    ''' <summary>
    ''' Cleared by TransCtlDataRcvd once the control records have arrived or failed.
    ''' </summary>
    Private _GettingData As Boolean
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    Private Sub MTransCtl_DisplayStatusMessage(msg As String) Handles MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Both the menu item and the toolbar button cancel the pending record request.
    ''' </summary>
    Private Sub TsbStopSearching_Click(sender As Object, e As EventArgs) Handles tsmStopSearching.Click, tsbStopSearching.Click
        MTransCtl.CancelGetRecords()
    End Sub

    ''' <summary>
    ''' An exception stops the loop, so the remaining columns keep their current widths.
    ''' </summary>
    Private Sub TsbRestoreDefaultColumnWidths_Click(sender As Object, e As EventArgs) Handles tsmRestoreDefaultColumnWidths.Click, tsbRestoreDefaultColumnWidths.Click
        Try
            For Each col As DataGridViewColumn In qgRetTrans.Columns
                col.Width = DefaultColumnWidth(col.Name)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Names are lowercased before matching, so case does not matter. An empty, missing or unknown
    ''' name gets 100.
    ''' </summary>
    Private Function DefaultColumnWidth(colname As String) As Integer

        DefaultColumnWidth = 100

        If colname Is Nothing OrElse colname = "" Then Return DefaultColumnWidth
        Select Case colname.ToLower

            Case "colrownumber" : DefaultColumnWidth = 41
            Case "colseqno" : DefaultColumnWidth = 35
            Case "colstatus" : DefaultColumnWidth = 41
            Case "colmembcode" : DefaultColumnWidth = 38
            Case "colretacctcode" : DefaultColumnWidth = 39
            Case "colunits" : DefaultColumnWidth = 42
            Case "colretbasesalary" : DefaultColumnWidth = 64
            Case "colretpaycode" : DefaultColumnWidth = 36
            Case "colretgross" : DefaultColumnWidth = 57
            Case "colretcontcode" : DefaultColumnWidth = 48
            Case "colretrate" : DefaultColumnWidth = 92
            Case "colretcontamt" : DefaultColumnWidth = 88
            Case "colbocontrate" : DefaultColumnWidth = 92
            Case "colbocontamt" : DefaultColumnWidth = 88
            Case "colservbegandate" : DefaultColumnWidth = 100
            Case "colservendeddate" : DefaultColumnWidth = 100
            Case "colwrno" : DefaultColumnWidth = 62
            Case "colauditid" : DefaultColumnWidth = 77
            Case "colauditdate" : DefaultColumnWidth = 68
            Case "colaudittime" : DefaultColumnWidth = 70
            Case "colsort" : DefaultColumnWidth = 32
            Case "colccclasscode" : DefaultColumnWidth = 35
            Case "colccbasehours" : DefaultColumnWidth = 90
            Case "colhoursperday" : DefaultColumnWidth = 90
            Case "colextvalidflag" : DefaultColumnWidth = 30
            Case "colretratenew" : DefaultColumnWidth = 92
            Case "colbocontratenew" : DefaultColumnWidth = 92
            Case "colretsystem" : DefaultColumnWidth = 30
            Case "colexpectedpay" : DefaultColumnWidth = 65
            Case "colservicetype" : DefaultColumnWidth = 65
            Case "colearningtype" : DefaultColumnWidth = 65
            Case "coltimebase" : DefaultColumnWidth = 65

        End Select
    End Function


    ''' <summary>
    ''' Steps back one cycle. When the cycle index drops below 0 it wraps to 4 and the month moves
    ''' back one. When the month drops below 0 it wraps to index 12 and the year decreases. For
    ''' example, month 0, cycle 0 in year K becomes month 12, cycle 4 in year K-1. The function
    ''' returns False for a blank year and also when an exception is caught, since it then returns
    ''' the default value.
    ''' </summary>
    Private Function DecrementMonthID() As Boolean
        Try
            Dim I As Integer = qcboMonth.SelectedIndex
            Dim J As Integer = qcboMonthID.SelectedIndex

            Dim K As Integer


            If qtxtYear.Text.Trim = "" Then Return False

            Dim Y As String = getFullYear(qtxtYear.Text)

            If Y = "" Then Return False

            ' If parsing fails, K stays 0.
            Integer.TryParse(Y, K)

            J -= 1
            If J < 0 Then
                J = 4
                I -= 1
            End If

            If I < 0 Then
                I = 12
                K -= 1
            End If

            qtxtYear.Text = K.ToString

            ' The month is applied and the cycle combo reloaded before J is set. Otherwise the
            ' reload would overwrite the cycle selection.
            If qcboMonth.SelectedIndex <> I Then
                qcboMonth.SelectedIndex = I
                QcboMonth_SelectionChangeCommitted(Nothing, New EventArgs())
            End If

            qcboMonthID.SelectedIndex = J

            Return True
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Copies the selected rows, or the current row when none is selected, to the end of the grid.
    ''' Column 2 of each copy is set to "New" and column 1 to 0.
    ''' </summary>
    Private Sub TsbCopyRow_Click(sender As Object, e As EventArgs) Handles tsbCopyRow.Click
        Dim I As Integer
        Dim J As Integer

        If qgRetTrans.SelectedRows Is Nothing OrElse qgRetTrans.SelectedRows.Count = 0 Then
            If qgRetTrans.RowIndex <> -1 Then
                qgRetTrans.AddRow()
                InitNewRow(qgRetTrans.RowCount - 1)
                ' The second-to-last row receives the copy of the current row.
                InitNewRow(qgRetTrans.RowCount - 2)
                For I = 0 To qgRetTrans.ColumnCount - 1
                    If I = 2 Then
                        qgRetTrans.Item(I, qgRetTrans.RowCount - 2).Value = "New"
                    Else
                        qgRetTrans.Item(I, qgRetTrans.RowCount - 2).Value = qgRetTrans.Item(I, qgRetTrans.RowIndex).Value
                    End If
                Next
                qgRetTrans.Item(1, qgRetTrans.RowCount - 2).Value = 0
                Exit Sub
            End If
        End If


        ' Each copy is written at J, which then moves on. The For bound is evaluated once, so the
        ' appended rows are not visited again.
        J = qgRetTrans.RowCount - 1

        For I = 0 To qgRetTrans.RowCount - 1
            If qgRetTrans.Rows(I).Selected Then
                qgRetTrans.AddRow()
                InitNewRow(J)
                For C As Integer = 0 To qgRetTrans.ColumnCount - 1
                    If C = 2 Then
                        qgRetTrans.Item(C, J).Value = "New"
                    Else
                        qgRetTrans.Item(C, J).Value = qgRetTrans.Item(C, I).Value
                    End If
                Next
                qgRetTrans.Item(1, J).Value = 0


                J += 1
            End If
        Next

    End Sub


End Class
