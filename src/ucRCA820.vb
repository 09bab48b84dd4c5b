' A user control collects a report title, district, fiscal year and month ID, and packs them into
' one fixed-layout request string. On load it fills the month and district combos, then resets the
' entries to the user's own district and the first month. Choosing a month reloads the month ID
' list and keeps the earlier month ID position where it can. Send reads the shared form's instance
' of this control through GetData and puts a header in front of the data: filename, padding,
' district, site, year, signature and data length.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class ucRCA820

    Public Shared ReadOnly Property MySize As Size
        Get
            Return New Size(645, 200)
        End Get
    End Property

    Public Sub ClearField()
        ' Setting the selection in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name label.
        modGlobal.SelectItemByString(qcbDistricts, TELTANORClass.UserDiNo, True, True, -1, -1)
        qcbDistricts_SelectionChangeCommitted(Nothing, New EventArgs())
        qtbReportTitle.Clear()
        qtxtYear.Clear()
        qcboMonth.SelectedIndex = 0
        ' Called for the same reason, so that the month ID list is rebuilt for the first month.
        qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs())
    End Sub

    ''' <summary>
    ''' The result goes back through the ByRef argument. The header order must stay fixed: filename,
    ''' eight spaces, district, site, year, signature, length, then data.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim sDistrictCode As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim sFYCode As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim sSiteID As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim sFilename As String = "RCA820ST.!PJSCH.!PACT         "
        Dim sSignature As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim sData As String = EntryPoint._RCA820form.RCA820.GetData()
        ' The length counts only the payload. With a two-character district it is 30 + 2 + 2 + 2 =
        ' 36 characters.
        Dim sDataLength As String = CoreRoutines.GetFixedLengthString(sData.Length, 4, "0"c, False)

        msgSend = sFilename & Space(8) & sDistrictCode & sSiteID & sFYCode & sSignature & sDataLength & sData
        ' The filename is also stored as the last stream file sent.
        EntryPoint.__LastStreamFile = sFilename
    End Sub


#Region "Properties to specific to this control"

    ''' <summary>
    ''' The payload is the title fitted to 30 characters, the district text as typed, the last two
    ''' year digits ("2024" gives "24") and the first two characters of the month ID. Substring
    ''' throws if the month ID has fewer than two characters.
    ''' </summary>
    Private Function GetData() As String
        Dim sData As New System.Text.StringBuilder(2000)
        'Append Report Title
        sData.Append(CoreRoutines.GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
        'Append District
        sData.Append(qcbDistricts.Text)
        'Append Fiscal Year
        sData.Append(Strings.Right(qtxtYear.Text, 2))
        'append monthid
        sData.Append(qcboMonthID.Text.Substring(0, 2))

        Return sData.ToString()
    End Function


    Private Sub NumericKeyPressCheck(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtYear.KeyPress
        ' Only codes 48–57 (digits) pass. Backspace (8) is then allowed again so editing still
        ' works.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub


    ''' <summary>
    ''' Any sender that is not a TELTANORTextBox is ignored.
    ''' </summary>
    Private Sub NumericTELTANORTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txt IsNot Nothing Then
            modGlobal.FormatNumericTextBox(txt)
        End If
    End Sub

    Private Sub ucRCA820_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modGlobal.LoadSTRSMonthCombo(qcboMonth)
        qlDiName.Text = ""
        modGlobal.LoadDistrictDropdown(qcbDistricts, False, False)
        qcbDistricts_SelectionChangeCommitted(Nothing, New EventArgs())
        ClearField()
    End Sub

    ''' <summary>
    ''' Each control in the group box that is tagged "R" enlarges the array by one. If no control
    ''' matches, the array is never created and Nothing is returned.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim arrRequiredFields As Control()

        Dim numberOfRequiredControls = 0
        For Each ctrl As Control In grpGroupBox.Controls
            'Recursive option is turned off to only get immediate controls
            'Must use recursion if you want to look at controls hosted in panels,
            'that are hosted in other panels etc...
            If ctrl.Tag IsNot Nothing AndAlso ctrl.GetType IsNot GetType(TELTANORLabel) AndAlso ctrl.Visible AndAlso ctrl.Tag.GetType Is GetType(String) Then
                Dim myStr As String = CType(ctrl.Tag, String)
                If Trim(myStr) = "R" Then
                    ReDim Preserve arrRequiredFields(numberOfRequiredControls)

                    arrRequiredFields(numberOfRequiredControls) = ctrl
                    numberOfRequiredControls += 1
                End If
            End If
        Next
        Return arrRequiredFields
    End Function

    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbReportTitle.Enter
        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txt IsNot Nothing Then
            txt.SelectAll()
        End If
    End Sub


    Private Sub qcbDistricts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        'district name
        qlDiName.Text = ""
        qlDiName.Text = modGlobal.GetDistrictName(qcbDistricts.Text)
    End Sub


    Private Sub qcboMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonth.SelectionChangeCommitted
        Try
            ' The index is captured before the reload, which rebuilds the list. No selection (-1)
            ' becomes 0.
            Dim idx As Int32 = qcboMonthID.SelectedIndex
            If idx < 0 Then
                idx = 0
            End If

            modGlobal.LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)

            ' For months with an index below 13, a saved position above 6 falls back to 0. For
            ' example, position 9 with month 3 becomes 0.
            If qcboMonth.SelectedIndex < 13 Then
                If idx > 6 Then idx = 0
            End If

            qcboMonthID.SelectedIndex = idx
        Catch ex As Exception

        End Try
    End Sub


    Private Sub qcboMonth_KeyUp(sender As Object, e As KeyEventArgs) Handles qcboMonth.KeyUp
        ' This re-syncs the month ID list when the typed month text no longer appears in it.
        If Not qcboMonthID.Text.Contains(qcboMonth.Text) Then
            qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs)
        End If
    End Sub

    Private Sub qtxtYear_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles qtxtYear.Validating
        Dim strTxt As String = qtxtYear.Text.Trim
        Dim strTrial As String
        Dim strFormattedYear As String
        ' An empty or non-numeric entry is cleared. "7" becomes "2007". Two digits go to
        ' getFullYear. With three digits only the last two are used, so "024" is handled as "24".
        ' Four or more digits are left as entered.
        If IsNumeric(strTxt) = False Then
            qtxtYear.Text = ""
            Exit Sub
        ElseIf strTxt.Length = 1 Then
            strTrial = "200" & strTxt
            strFormattedYear = strTrial
            qtxtYear.Text = strFormattedYear
            Exit Sub
        ElseIf strTxt.Length = 2 Then

            strTrial = modGlobal.getFullYear(strTxt)
            strFormattedYear = strTrial
            qtxtYear.Text = strFormattedYear
            Exit Sub

        ElseIf strTxt.Length = 3 Then
            strTrial = modGlobal.getFullYear(Strings.Right(strTxt, 2))
            strFormattedYear = strTrial
            qtxtYear.Text = strFormattedYear
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Public entry point that reruns the month handling; any error it raises is swallowed.
    ''' </summary>
    Public Sub HandleMonthSelection()
        Try
            qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs())
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
