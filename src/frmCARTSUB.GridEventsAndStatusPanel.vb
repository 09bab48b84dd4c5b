' Handles edits in the qgSubs grid, the status message panel and the placement of a few labels and
' controls. When a rate or units cell changes, both cells are reformatted and the row's gross is
' recomputed; the rate type cell is uppercased and checked. The shared flag bg stops the handler
' from reacting to its own writes back into the grid. The message panel handlers only work after
' AddMessagePanelHandlers has attached them to _SSManager's panel.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports System.ComponentModel
Partial Friend Class frmCARTSUB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True while CellValueChanged writes a cell itself, so the event that this write raises again
    ''' is ignored; it is reset to False at the end of the handler, including after an exception.
    ''' </summary>
    Private bg As Boolean

#Region "Code Ported from frmCARTFooter"
    Private Sub qgPayrollCodes_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgSubs.CellValueChanged
        'Do not allow any changes until after the data has loaded or the cell is not in display mode. This generates this event.
        If Not bg AndAlso Not Me._DisplayingData Then
            Dirty = True

            Dim R As Decimal, U As Decimal
            Try
                'This checks for the last blank column in case a new row is added.
                If qgSubs.Columns.Count < 8 OrElse Trim(qgSubs.Columns(7).Name) = "" Then
                    Exit Sub
                End If

                If e.ColumnIndex = qgSubs.Columns.Item("colRate").Index OrElse e.ColumnIndex = qgSubs.Columns.Item("colUnits").Index Then

                    'This ensures that the U and R cells are not set to this routine but if we change the value, this event gets fired. 
                    'bg should get set to false in the handled cell.

                    'Reformat Rate
                    If qgSubs.Rows(e.RowIndex).Cells("colRate").Value IsNot Nothing Then
                        ' If parsing fails, R stays 0, so unreadable text is rewritten as a
                        ' formatted zero.
                        Decimal.TryParse(qgSubs.Rows(e.RowIndex).Cells("colRate").Value.ToString(), R)

                        Dim sR As String = FormatNumericString(R, "#,##0.00")
                        ' Assigning the cell raises CellValueChanged again right away; with bg
                        ' True that inner call does nothing.
                        bg = True
                        qgSubs.Rows(e.RowIndex).Cells("colRate").Value = sR
                        ' Only a status message is shown; the value over the limit stays in the
                        ' cell.
                        If R > 99999.99 Then
                            DisplayStatus("Rate must be less than 100,000")
                        End If
                    End If

                    'reformat units if appropriate
                    If qgSubs.Rows(e.RowIndex).Cells("colUnits").Value IsNot Nothing Then
                        ' Commas are stripped first, so text like "1,234" that this handler wrote
                        ' earlier parses again.
                        Decimal.TryParse(Replace(qgSubs.Rows(e.RowIndex).Cells("colUnits").Value.ToString(), ",", ""), U)

                        Dim sU As String = FormatNumericString(U, "#,##0.00")
                        ' bg is still True from the rate write, and it stays True through the
                        ' gross write below, so none of these writes re-enters the handler.
                        bg = True
                        qgSubs.Rows(e.RowIndex).Cells("colUnits").Value = sU
                        If U > 999.99 Then
                            DisplayStatus("Units must be less than 1000")
                        End If
                    End If

                    'Compute the Gross for the row
                    qgSubs.Rows(e.RowIndex).Cells("colGross").Value = FormatNumericString(CDbl(R) * CDbl(U), "#,##0.00")

                ElseIf e.ColumnIndex = qgSubs.Columns.Item("colRT").Index Then
                    If qgSubs.Rows(e.RowIndex).Cells("colRT").Value IsNot Nothing Then

                        Dim s As String = qgSubs.Rows(e.RowIndex).Cells("colRT").Value.ToString()
                        ' The cell is written only when the case actually changes, which avoids a
                        ' needless extra event.
                        If s <> s.ToUpper() Then
                            s = s.ToUpper()
                            bg = True
                            qgSubs.Rows(e.RowIndex).Cells("colRT").Value = s
                        End If
                        ' An empty value also reaches Case Else, and so does any other letter. The
                        ' invalid text stays in the cell.
                        Select Case s
                            Case "D", "H", "L" 'These are valid 
                            Case Else
                                DisplayStatus("Rate Type can only be D, H, or L")
                        End Select

                    End If

                End If

                bg = False

            Catch ex As Exception
                bg = False
            End Try
        End If
    End Sub
    Private Sub qgComments_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgSubs.RowsAdded
        'Adding a row will generate a dirty flag

        'This checks for the last blank column in case a new row is added.
        If qgSubs.ColumnCount < 8 OrElse qgSubs.Columns.Item(7).Name = "" Then
            Exit Sub
        End If
        ' Rows added during loading do not mark the form dirty.
        If Me._IsLoaded Then
            Me.Dirty = True
        End If
        If Me._dtMemberCodes IsNot Nothing Then
            Try
                For Each qr As DataGridViewRow In qgSubs.Rows
                    ' Every row is visited, not just the added ones. Each combo cell without a
                    ' list gets its own copy of the member code table.
                    Dim cbo As DataGridViewComboBoxCell = CType(qr.Cells("colRS"), DataGridViewComboBoxCell)
                    If cbo.DataSource Is Nothing Then
                        cbo.DataSource = Me._dtMemberCodes.Copy
                        cbo.ValueMember = "Value"
                        cbo.DisplayMember = "Description"

                    Else
                        ' A sequence is filled in only for rows whose combo already had a list, so
                        ' a row set up in this pass gets its number on a later RowsAdded. For
                        ' example, the row at index 2 gets "3".
                        If Not qr.IsNewRow AndAlso qr.Cells("colSequence").Value Is Nothing Then
                            qr.Cells("colSequence").Value = (qr.Index + 1).ToString
                        End If
                    End If
                Next

            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region

#Region "Copy of Status Message Pan"
    ''' <summary>
    ''' Must be called once _SSManager and its MessagePanel exist; failures are swallowed.
    ''' </summary>
    Private Sub AddMessagePanelHandlers()
        Try
            AddHandler _SSManager.MessagePanel.Click, AddressOf MessagePanel_Click
            AddHandler _SSManager.MessagePanel.MouseUp, AddressOf MessagePanel_MouseUp
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MessagePanel_Click(sender As Object, e As EventArgs)
        Try
            Dim sMessage As String = _SSManager.getStatusMessage
            If sMessage = "" Then
                Exit Sub
            End If

            ' Each ".  " (a period and two spaces) becomes a line break, so multi-sentence
            ' messages show one sentence per line.
            MessageBox.Show(Replace(sMessage, ".  ", vbNewLine), "Status Message (Press Ctrl+C to Copy)", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub MessagePanel_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' e.Location is relative to the panel, but the menu is shown relative to
                ' UpperStatusStrip.
                ContextMenuStrip_MessagePanel.Show(_SSManager.UpperStatusStrip, e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContextMenuStrip_MessagePanel_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip_MessagePanel.Opening
        Try
            ' With no manager there is nothing to clear or copy, so both items are disabled.
            If _SSManager Is Nothing Then
                cmsMessagePanel_Clear.Enabled = False
                cmsMessagePanel_Copy.Enabled = False
                Exit Sub
            End If

            ' Clear and Copy are enabled only while a status message exists.
            If _SSManager.getStatusMessage = "" Then
                cmsMessagePanel_Clear.Enabled = False
                cmsMessagePanel_Copy.Enabled = False
            Else
                cmsMessagePanel_Clear.Enabled = True
                cmsMessagePanel_Copy.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmsMessagePanel_Clear_Click(sender As Object, e As EventArgs) Handles cmsMessagePanel_Clear.Click
        Try
            If Me._SSManager Is Nothing Then
                Exit Sub
            End If
            Me._SSManager.clearStatusMessage()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmsMessagePanel_Copy_Click(sender As Object, e As EventArgs) Handles cmsMessagePanel_Copy.Click
        Try
            If Me._SSManager Is Nothing Then
                Exit Sub
            End If

            Dim sMessage As String = Me._SSManager.getStatusMessage
            If sMessage = "" Then
                Exit Sub
            End If

            ' The clipboard is emptied first, so only the message text remains on it.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(sMessage)

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Code to center comboBox next to a dynamically sized label"
    Private Sub Label12_SizeChanged(sender As Object, e As EventArgs) Handles Label12.SizeChanged
        Try
            With Me.Label12
                ' Keeps the gender combo against the right edge of Label12 as the label resizes
                ' with its text.
                Me.qcboGender.Left = .Left + .Width
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Get rid of extra space on the right of the sub key comment and other sub districts labels"

    Private Sub qlSubKeyCommentsLabel_Resize(sender As Object, e As EventArgs) Handles qlSubKeyCommentsLabel.Resize
        ' Moves the comment text to start right after its caption, removing the gap.
        Me.qlSubKeyComments.Left = Me.qlSubKeyCommentsLabel.Left + Me.qlSubKeyCommentsLabel.Width
    End Sub

    Private Sub qlSubKeyComments_Resize(sender As Object, e As EventArgs) Handles qlSubKeyComments.Resize
        Dim i As Integer = Me.qlSubKeyCommentsLabel.Left + Me.qlSubKeyCommentsLabel.Width
    End Sub


    Private Sub qlOtherSubDistsTitle_Resize(sender As Object, e As EventArgs) Handles qlOtherSubDistsTitle.Resize
        ' Same alignment as the sub key comments: the list starts right after its title.
        Me.qlOtherSubDists.Left = Me.qlOtherSubDistsTitle.Left + Me.qlOtherSubDistsTitle.Width
    End Sub
#End Region

End Class
