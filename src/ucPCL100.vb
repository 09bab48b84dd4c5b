''' <summary>
''' A user control that collects a report name, four numeric range bounds and a sort choice, and
''' turns them into a fixed-width request string. Send builds the message from user division, site
''' and year codes, a header, a four-digit length marker and the data block from GetData. Both Send
''' and GetData read the field values through the frmReport.PCL100 instance. GetData mixes those
''' values with its own controls' text. ClearField and the Load handler reset the sort combo to its
''' first item. The key handlers keep the range boxes to digits.
''' </summary>
Public Class ucPCL100
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(543, 168)
        End Get
    End Property
    Public Sub ClearField()
        qtxtReportName.Clear()
        qtxtRefFrom.Clear()
        qtxtRefTo.Clear()
        qtxtPayFrom.Clear()
        qtxtPayTo.Clear()
        ' Index 0 needs the combo to already hold at least one item, or the assignment throws.
        qcboSortBy.SelectedIndex = 0
    End Sub
    Public Shared Sub Send(ByRef msgSend As String)

        ' Left-pads with zeros, so a division of "5" becomes "05"; site gets four digits, year
        ' two.
        Dim moduleUserDiNo As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim moduleUserYear As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim moduleUserSite As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim msgTitle As String = "PCL100ST.!PJSCH.!PACT         "
        Dim msgHeader As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim msgData As String = frmReport.PCL100.GetData()
        ' If each field comes back at its fixed width, the block is 30 + 4×6 + 1 = 55 characters
        ' and the marker reads "0055".
        Dim msgMarker As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((msgData.Length), 4, "0"c, False)

        ' The order is division, site, then year, which differs from the order the values were
        ' read.
        msgSend = msgTitle & Space(8) & moduleUserDiNo & moduleUserSite & moduleUserYear & msgHeader & msgMarker & msgData

    End Sub
    Private Function GetData() As String
        Dim msgData As New System.Text.StringBuilder(2000)
        With msgData
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((frmReport.PCL100.qtxtReportName.Text), 30, " "c, True))

            ' A blank box is sent as six spaces rather than a zero-padded number.
            If Trim(qtxtRefFrom.Text) <> "" Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((frmReport.PCL100.qtxtRefFrom.Text), 6, "0"c, False))
            Else
                .Append(Space(6))
            End If

            If Trim(qtxtRefTo.Text) <> "" Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((frmReport.PCL100.qtxtRefTo.Text), 6, "0"c, False))
            Else
                .Append(Space(6))
            End If

            If Trim(qtxtPayFrom.Text) <> "" Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((frmReport.PCL100.qtxtPayFrom.Text), 6, "0"c, False))
            Else
                .Append(Space(6))
            End If

            If Trim(qtxtPayTo.Text) <> "" Then
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((frmReport.PCL100.qtxtPayTo.Text), 6, "0"c, False))
            Else
                .Append(Space(6))
            End If

            ' Only the first character of the selected sort text is sent.
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString((Microsoft.VisualBasic.Left(frmReport.PCL100.qcboSortBy.Text, 1)), 1, " "c, True))
        End With
        Return msgData.ToString
    End Function
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtRefFrom.KeyPress, qtxtRefTo.KeyPress, qtxtPayFrom.KeyPress, qtxtPayTo.KeyPress
        ' Anything outside '0'–'9' (codes 48–57) is swallowed.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        ' Backspace (code 8) falls below 48, so it is re-allowed here to keep editing possible.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub
    Private Sub ucPCL100_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qcboSortBy.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Returns Nothing, not an empty array, when no control qualifies, so callers must test for
    ''' Nothing. The array grows by one slot per match.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim requiredFields() As Control = Nothing
        Dim count As Integer = 0

        For Each ctl As Control In grpGroupBox.Controls
            If Not ctl.Tag Is Nothing Then
                ' Labels are skipped even when tagged "R".
                If Not ctl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then
                    If ctl.Visible Then
                        If ctl.Tag.GetType Is GetType(String) Then
                            If Trim(CStr(ctl.Tag)) = "R" Then
                                ReDim Preserve requiredFields(count)
                                requiredFields(count) = ctl
                                count += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return requiredFields

    End Function
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter, qtxtRefFrom.Enter, qtxtRefTo.Enter, qtxtPayFrom.Enter, qtxtPayTo.Enter
        Dim obj As TELTANORSystem.GUI.Controls.TELTANORTextBox
        obj = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If Not obj Is Nothing Then
            ' Selecting the whole text on focus lets typing replace the old value; senders of
            ' other types are ignored.
            obj.SelectAll()
        End If
    End Sub
End Class
