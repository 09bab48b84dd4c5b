' Validates a detail record and lets the user add, edit, delete and navigate rows of the detail
' grid. AddRow reads the form through GetItemData and checks it with ValidateItem. It then rejects
' a duplicate effective month/year, appends the item to _Details, sorts it and reloads the grid.
' RemoveRow and EditCurrentRow use the grid's current row index directly as an index into
' _Details, so grid row order must match array order. The grid's row-count events raise the
' Enable* button events, show the 36-row limit and renumber the row headers; the context-menu
' Opening handler applies the same limits to the menu items.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

#Region " Events "
#End Region

#Region " Item Validation "
    ''' <summary>
    ''' Stops at the first failing rule: it shows a status message, focuses the box to correct and
    ''' returns False. Only one message is ever shown per call, and True is returned only when every
    ''' rule passes.
    ''' </summary>
    Private Function ValidateItem(ByVal detail As GlobalServerCalls.DMasterPERS) As Boolean
        With detail.Value

            ' Effective month, year, and last name are required
            Dim i As Integer
            ' A failed TryParse leaves i at 0, which is outside 1-12, so a blank or non-numeric
            ' month is rejected by the range test.
            Int32.TryParse(.RmpRepMonth, i)
            If i < 1 OrElse i > 12 Then
                DisplayStatus("Effective month must be from 1 to 12")
                qtbEffMM.Focus()
                Return False
            ElseIf Not Int32.TryParse(.RmpRepYear, i) Then
                DisplayStatus("Effective year is required")
                qtbEffYY.Focus()
                Return False
            ElseIf .RmpLastName.Trim = "" Then
                DisplayStatus("Last name is required")
                qtbLastName.Focus()
                Return False
            End If

            ' Hold rules apply only while the hold combo is enabled; when it is disabled, whatever
            ' RmpRfu holds is not checked.
            If qcbHold.Enabled Then
                Dim sHoldMonth As String = ""
                Dim sHoldYear As String = ""
                ' The hold month and year come from fixed positions in RmpRfu. With __MPE,
                ' "2503" gives year "25" and month "03". Otherwise characters 3-4 are the year and
                ' 5-6 the month.
                If __MPE Then
                    sHoldYear = Trim(Mid(.RmpRfu, 1, 2))
                    sHoldMonth = Trim(Mid(.RmpRfu, 3, 2))
                Else
                    sHoldYear = Trim(Mid(.RmpRfu, 3, 2))
                    sHoldMonth = Trim(Mid(.RmpRfu, 5, 2))
                End If
                ' Hold month, year, and combo are required
                If Trim(.RmpMiscFlag(0)) = "" Then
                    ' A blank hold flag is accepted only when both hold month and year are blank;
                    ' the empty Then branch is that accepted case.
                    If sHoldMonth = "" AndAlso sHoldYear = "" Then
                    Else
                        DisplayStatus("Hold value is required if Hold month/year are entered")
                        qcbHold.Focus()
                        Return False
                    End If
                Else
                    ' With a hold flag chosen, the month and year must each be present, and the
                    ' month must be numeric and 1-12.
                    If sHoldMonth = "" Then
                        DisplayStatus("Hold month/year are required if a Hold value is selected")
                        qtbHoldMM.Focus()
                        Return False
                    ElseIf sHoldYear = "" Then
                        DisplayStatus("Hold month/year are required if a Hold value is selected")
                        qtbHoldYY.Focus()
                        Return False
                    ElseIf Not IsNumeric(sHoldMonth) OrElse CInt(sHoldMonth) < 1 OrElse CInt(sHoldMonth) > 12 Then
                        DisplayStatus("Hold month must be from 1 to 12")
                        qtbHoldMM.Focus()
                        Return False
                    ElseIf Not IsNumeric(sHoldYear) Then
                        DisplayStatus("Hold year must be numeric")
                        qtbHoldYY.Focus()
                        Return False
                    End If
                End If
            End If

            ' RETIREE COVERAGE CODE1/EFF DATE1
            ' =========================
            ' BOTH: must be numeric
            If .RmpRetireeCovCode(0).Trim <> "" AndAlso Not IsNumeric(.RmpRetireeCovCode(0)) Then
                DisplayStatus("Retiree Coverage Code must be a number")
                qtbRetireeCoverageCode1.Focus()
                Return False
            End If

            ' Each retiree effective date is one string split by position: with __MPE the year is
            ' characters 1-2 and the month 3-4; otherwise the year is 1-4 and the month 5-6.
            If __MPE Then
                ' AndAlso binds tighter than OrElse, so this is true when exactly one of year and
                ' month is numeric. Both blank or both numeric falls through, and the month box
                ' gets focus in either error case.
                If Not IsNumeric(Mid(.RmpRetireeEffRp(0), 1, 2)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(0), 3, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(0), 1, 2)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(0), 3, 2)) Then
                    DisplayStatus("Retiree 1 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth1.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(0), 3, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(0), 3, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 1 Effective Month must be from 1 to 12")
                        qtbReportingMonth1.Focus()
                        Return False
                    End If
                End If
            Else
                ' Without __MPE, "202507" gives year "2025" and month "07". "2025" alone has a
                ' numeric year and a blank month, so it is rejected as half-entered.
                If Not IsNumeric(Mid(.RmpRetireeEffRp(0), 1, 4)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(0), 5, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(0), 1, 4)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(0), 5, 2)) Then
                    DisplayStatus("Retiree 1 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth1.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(0), 5, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(0), 5, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 1 Effective Month must be from 1 to 12")
                        qtbReportingMonth1.Focus()
                        Return False
                    End If
                End If
            End If

            ' The same either-both-or-neither and 1-12 rules are repeated for the second retiree
            ' date, index 1.
            If __MPE Then
                If Not IsNumeric(Mid(.RmpRetireeEffRp(1), 1, 2)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(1), 3, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(1), 1, 2)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(1), 3, 2)) Then
                    DisplayStatus("Retiree 2 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth2.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(1), 3, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(1), 3, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 2 Effective Month must be from 1 to 12")
                        qtbReportingMonth2.Focus()
                        Return False
                    End If
                End If
            Else
                If Not IsNumeric(Mid(.RmpRetireeEffRp(1), 1, 4)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(1), 5, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(1), 1, 4)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(1), 5, 2)) Then
                    DisplayStatus("Retiree 2 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth2.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(1), 5, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(1), 5, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 2 Effective Month must be from 1 to 12")
                        qtbReportingMonth2.Focus()
                        Return False
                    End If
                End If
            End If

            ' The third retiree date, index 2, uses the identical layout and rules.
            If __MPE Then
                If Not IsNumeric(Mid(.RmpRetireeEffRp(2), 1, 2)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(2), 3, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(2), 1, 2)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(2), 3, 2)) Then
                    DisplayStatus("Retiree 3 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth3.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(2), 3, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(2), 3, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 3 Effective Month must be from 1 to 12")
                        qtbReportingMonth3.Focus()
                        Return False
                    End If
                End If
            Else
                If Not IsNumeric(Mid(.RmpRetireeEffRp(2), 1, 4)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(2), 5, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(2), 1, 4)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(2), 5, 2)) Then
                    DisplayStatus("Retiree 3 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth3.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(2), 5, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(2), 5, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 3 Effective Month must be from 1 to 12")
                        qtbReportingMonth3.Focus()
                        Return False
                    End If
                End If
            End If

            ' The fourth retiree date, index 3, is the last one checked.
            If __MPE Then
                If Not IsNumeric(Mid(.RmpRetireeEffRp(3), 1, 2)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(3), 3, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(3), 1, 2)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(3), 3, 2)) Then
                    DisplayStatus("Retiree 4 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth4.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(3), 3, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(3), 3, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 4 Effective Month must be from 1 to 12")
                        qtbReportingMonth4.Focus()
                        Return False
                    End If
                End If
            Else
                If Not IsNumeric(Mid(.RmpRetireeEffRp(3), 1, 4)) AndAlso IsNumeric(Mid(.RmpRetireeEffRp(3), 5, 2)) OrElse IsNumeric(Mid(.RmpRetireeEffRp(3), 1, 4)) AndAlso Not IsNumeric(Mid(.RmpRetireeEffRp(3), 5, 2)) Then
                    DisplayStatus("Retiree 4 Effective Month and Year must both be entered if either is entered")
                    qtbReportingMonth4.Focus()
                    Return False
                ElseIf IsNumeric(Mid(.RmpRetireeEffRp(3), 5, 2)) Then
                    Int32.TryParse(Mid(.RmpRetireeEffRp(3), 5, 2), i)
                    If i < 1 OrElse i > 12 Then
                        DisplayStatus("Retiree 4 Effective Month must be from 1 to 12")
                        qtbReportingMonth4.Focus()
                        Return False
                    End If
                End If
            End If

        End With
        ' Reached only after every applicable check has passed.
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Handles Enter for the name, effective, hold and retiree boxes, so tabbing or clicking into
    ''' any of them selects its whole content.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qtbMid.Enter, qtbFirstName.Enter, qtbLastName.Enter, _
        qtbReportingMonth1.Enter, qtbReportingMonth2.Enter, qtbReportingMonth3.Enter, qtbReportingMonth4.Enter, _
        qtbReportingYear1.Enter, qtbReportingYear2.Enter, qtbReportingYear3.Enter, qtbReportingYear4.Enter, _
        qtbRetireeCoverageCode1.Enter, qtbRetireeCoverageCode2.Enter, qtbRetireeCoverageCode3.Enter, qtbRetireeCoverageCode4.Enter, _
        qtbEffMM.Enter, qtbEffYY.Enter, qtbHoldYY.Enter, qtbHoldMM.Enter

        ' TryCast returns Nothing for any other control type, so only TELTANORTextBox instances
        ' are selected.
        Dim textBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        ' Selecting all means the first keystroke replaces the old value instead of inserting into
        ' it.
        If Not textBox Is Nothing Then textBox.SelectAll()

    End Sub

#Region " Grid "
    ''' <summary>
    ''' Recomputed every time the menu opens, so items reflect the current row, the row count and
    ''' RequiredOK("") at that moment.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        tscmEditRow.Enabled = qgDetails.CurrentRow IsNot Nothing
        tscmDeleteRow.Enabled = qgDetails.CurrentRow IsNot Nothing
        tscmDeleteAll.Enabled = qgDetails.Rows.Count > 0
        ' Adding is capped at 36 rows, the same limit the RowsAdded/RowsRemoved handlers report;
        ' changing it means changing every place 36 appears.
        tscmAddRow.Enabled = RequiredOK("") AndAlso qgDetails.Rows.Count < 36
        tscmUpdateRow.Enabled = RequiredOK("") AndAlso qgDetails.CurrentRow IsNot Nothing

    End Sub

    Private Sub tsmEditRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscmEditRow.Click
        EditCurrentRow()
    End Sub

    Private Sub tscmAddRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscmAddRow.Click
        AddRow()
    End Sub

    Private Sub tscmDeleteRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscmDeleteRow.Click
        RemoveRow()
    End Sub

    Private Sub tscmDeleteAllRows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscmDeleteAll.Click
        DeleteAll()
    End Sub

    Private Sub tscmUpdateRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscmUpdateRow.Click
        UpdateRow()
    End Sub

    ''' <summary>
    ''' Delegates output to the grid control's OutputGrid.
    ''' </summary>
    Public Sub GridOutput()
        qgDetails.OutputGrid()
    End Sub

    Private Sub qgDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgDetails.KeyUp

        ' The menu is placed at the grid's top centre. CInt rounds Width / 2 to even, so a width
        ' of 301 gives x = 150.
        If e.KeyCode = Keys.RButton OrElse e.KeyCode = Keys.Apps Then
            ContextMenuStrip1.Show(qgDetails, New Point(CInt(qgDetails.Width / 2), 0))
        ElseIf e.Control AndAlso e.KeyCode = Keys.Enter Then
            EditCurrentRow()
        End If

    End Sub

    ''' <summary>
    ''' Moves the current row to the row under the pointer before showing the menu, so the Opening
    ''' handler sees that row when it enables Edit, Delete and Update.
    ''' </summary>
    Private Sub qgDetails_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseUp

        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        Else
            Try ' Select the row below the mouse
                With qgDetails
                    Dim hti As DataGridView.HitTestInfo = .HitTest(e.X, e.Y)
                    ' A click on headers or empty space has RowIndex -1 and leaves the current row
                    ' unchanged.
                    If hti.RowIndex >= 0 Then .GoToRow(hti.RowIndex)
                End With
            Catch ex As Exception
            End Try
        End If

        ' Any exception from the hit test is swallowed, so the menu still opens at the pointer.
        ContextMenuStrip1.Show(qgDetails, New Point(e.X, e.Y))

    End Sub

    Public Sub EditCurrentRow()
        If qgDetails.CurrentRow IsNot Nothing Then
            Dim iRow As Integer = qgDetails.CurrentRow.Index
            ' The grid row index is used as the _Details index, relying on grid row i showing
            ' _Details(i).
            SetItemData(_Details(iRow), iRow)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the RowsRemoved handler: it raises the button-enable events for the host and updates
    ''' the limit message. Both handlers must be kept in step.
    ''' </summary>
    Private Sub TeltanorGridNET1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgDetails.RowsAdded

        RaiseEvent EnableAddRowButton(RequiredOK("") AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableEditRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableDeleteRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableUpdateRowButton(RequiredOK("") AndAlso qgDetails.Rows.Count > 0)
        ' The status reports the limit once the count reaches 36; below that the status is
        ' cleared.
        If qgDetails.Rows.Count >= 36 Then
            DisplayStatus("The maximum of 36 rows has been reached")
        Else
            DisplayStatus("")
        End If
        RenumberRows()
    End Sub

    Private Sub TeltanorGridNET1_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles qgDetails.RowsRemoved

        ' Same recalculation after deletion, so a grid dropping back below 36 rows re-enables
        ' adding if RequiredOK("") holds.
        RaiseEvent EnableAddRowButton(RequiredOK("") AndAlso qgDetails.Rows.Count < 36)
        RaiseEvent EnableEditRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableDeleteRowButton(qgDetails.Rows.Count > 0)
        RaiseEvent EnableUpdateRowButton(RequiredOK("") AndAlso qgDetails.Rows.Count > 0)
        If qgDetails.Rows.Count >= 36 Then
            DisplayStatus("The maximum of 36 rows has been reached")
        Else
            DisplayStatus("")
        End If
        ' Renumbering after a removal closes the gap, so rows 1, 2, 4 become 1, 2, 3.
        RenumberRows()

    End Sub

    Private Sub RenumberRows()
        With qgDetails
            For Each dgvr As DataGridViewRow In .Rows
                ' Headers show 1-based positions: index 0 displays "1".
                dgvr.HeaderCell.Value = (dgvr.Index + 1).ToString
            Next
        End With
    End Sub

    ' Returns the index of the row in _Details with the same effective month and year as the detail
    Private Function RepMMYYIndex(ByVal detail As GlobalServerCalls.DMasterPERS) As Integer
        ' Linear scan that returns the first match and skips Nothing slots. Month and year are
        ' compared as raw strings, so they must be in the same form to match.
        For i As Integer = 0 To _Details.Length - 1
            If _Details(i) IsNot Nothing AndAlso _Details(i).Value.RmpRepMonth = detail.Value.RmpRepMonth AndAlso _Details(i).Value.RmpRepYear = detail.Value.RmpRepYear Then Return i
        Next
        ' -1 signals that no row has this effective month and year.
        Return -1
    End Function

#End Region

#Region " Row Editing "
    ''' <summary>
    ''' Runs the focused text box's Validating logic directly according to its ContentSpec. AddRow
    ''' calls it before GetItemData reads the form.
    ''' </summary>
    Private Sub ValidateActiveControl()
        Try
            If Me.ActiveControl Is Nothing Then Exit Sub
            Dim ctl As TELTANORTextBox = TryCast(Me.ActiveControl, TELTANORTextBox)
            If ctl IsNot Nothing Then
                Dim cea As New ComponentModel.CancelEventArgs
                Select Case ctl.ContentSpec
                    Case TELTANORTextSpec.Text
                        Textbox_Validating(ctl, cea)
                    Case TELTANORTextSpec.Numeric
                        NumericTextBox_Validating(ctl, New ComponentModel.CancelEventArgs)
                End Select
                ctl.SelectAll()
                If cea.Cancel Then Exit Sub
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: validate the focused box, read the form, validate the item, and reject a
    ''' duplicate month/year. Only then is the item stored, sorted and shown, so a rejected item
    ''' never reaches _Details.
    ''' </summary>
    Public Sub AddRow()
        Dim detail As GlobalServerCalls.DMasterPERS

        Try
            DisplayStatus("")
            ValidateActiveControl()
            detail = GetItemData()
            If Not ValidateItem(detail) Then Exit Sub

            ' "A" marks the detail as an addition.
            detail.UpdateType = "A"
            Dim i As Integer = RepMMYYIndex(detail)
            If i >= 0 Then
                ' The message shows the clashing row as 1-based, e.g. index 2 is reported as row
                ' 3.
                DisplayStatus("Cannot add because the Effective month and year already exist in row " & (i + 1).ToString)
                Exit Sub
            End If
            ' An empty or Nothing array gets one slot. A length-3 array whose first slot is filled
            ' grows to 4 and receives the item at index 3. If the first slot is Nothing, no slot
            ' is added and the last slot is overwritten.
            If _Details Is Nothing OrElse _Details.Length = 0 Then ReDim _Details(0) Else If _Details(0) IsNot Nothing Then ReDim Preserve _Details(_Details.Length)
            _Details(_Details.Length - 1) = detail
            SortDetails()
            LoadGrid()
            ' SortDetails may move the new item, so its position is looked up again before the
            ' grid jumps to it.
            i = RepMMYYIndex(detail)
            qgDetails.GoToRow(i)
            ' Marks the data as unsaved and enables Save so the host can persist the addition.
            DisplayUsersec(UNSAVED)
            RaiseEvent EnableSaveButton(True)

        Catch ex As Exception
            ' Any exception is reported in the status line rather than raised.
            DisplayStatus(ex.Message)
        End Try
    End Sub

    Public Sub RemoveRow()
        Dim s As String
        Dim i As Integer
        Dim LastRow As Integer
        Dim Updates() As GlobalServerCalls.DMasterPERS
        Dim Item As Integer
        Dim Day As String

        Try
            DisplayStatus("")
            If qgDetails.CurrentRow Is Nothing Then Exit Sub
            ' The grid index is also the _Details index of the item to delete.
            LastRow = qgDetails.CurrentRow.Index
            If LastRow < 0 Then Exit Sub
            With _Details(LastRow).Value
                Day = .RmpRepYear
                ' A four-digit year is shortened for the prompt: "2025" shows as "25", and other
                ' lengths are shown unchanged.
                If Day.Length = 4 Then
                    Day = Mid(Day, 3, 2)
                End If
                ' The prompt reads like "Delete row 3?" followed by "04/25 Last, First Mid" on the
                ' next line.
                s = "Delete row " & (LastRow + 1).ToString & "?" & vbCrLf & _
                    .RmpRepMonth & "/" & Day & " " & Trim(.RmpLastName) & ", " & Trim(.RmpFirstName) & " " & Trim(.RmpMid)
            End With
            ' Choosing No leaves _Details and the grid untouched.
            If MessageBox.Show(s, "Delete Selected Row", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                    = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The new array is one shorter. For a single-item array, ReDim Updates(-1) yields an
            ' empty array.
            ReDim Updates(_Details.Length - 2)
            ' Copies every item except the deleted one, keeping order; Item starts at 0 and
            ' advances only on a copy.
            For i = 0 To _Details.Length - 1
                If i <> LastRow Then
                    Updates(Item) = _Details(i)
                    Item += 1
                End If
            Next

            _Details = Updates

            ' The grid is rebuilt from the new array, so row indexes again match _Details.
            LoadGrid()
            ' Any exception in RemoveRow is swallowed silently, leaving no status message.
            DisplayUsersec(UNSAVED)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
