' Collects the settings for the RCA660 report and turns them into one fixed-width request message.
' The constructor and the Load handler fill and bind the district and reporting-period combo
' boxes, then ClearField sets every input to its default. Send builds a header from the signed-in
' user's district, site and year and appends the record that GetData reads from the form's
' controls. DefaultPeriods keeps the two supplemental-range boxes in step with the
' reporting-period choice and the "from" period, and is called again whenever either of those
' changes.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class ucRCA660
    ''' <summary>
    ''' Backing table for the reporting-period combo box: a Code column (M, B or X) that is stored
    ''' as the selected value, and a Display column shown to the user.
    ''' </summary>
    Private _ReportPeriodDataTable As New DataTable("ReportPeriod")

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        '------------------------------------------------------
        'Load report period options combo box
        '------------------------------------------------------
        Try
            ' Any exception while building the rows is swallowed, so the combo box may end up
            ' bound to a partly filled table.
            With _ReportPeriodDataTable
                .Clear()
                .Columns.Add("Code", System.Type.GetType("System.String"))
                .Columns.Add("Display", System.Type.GetType("System.String"))

                ' load                     
                Dim newRow As DataRow
                newRow = .NewRow
                newRow("Code") = "M"
                newRow("Display") = "Monthly Only"
                .Rows.Add(newRow)

                newRow = .NewRow
                newRow("Code") = "B"
                newRow("Display") = "Monthly + Supplementals"
                .Rows.Add(newRow)

                newRow = .NewRow
                newRow("Code") = "X"
                newRow("Display") = "Supplementals Only"
                .Rows.Add(newRow)

            End With

        Catch exp As Exception
        End Try

        ' Sorted is False so the items stay in the order the rows were added (M, B, X), and
        ' SelectedValue "M" makes monthly-only the default.
        With Me.qcbReportingPeriod
            .DataSource = _ReportPeriodDataTable
            .ValueMember = "Code"
            .DisplayMember = "Display"
            .DropDownWidth = 100
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .Sorted = False
            .SelectedValue = "M"
        End With

    End Sub

    ''' <summary>
    ''' Shared, so the size can be read without creating an instance of the control.
    ''' </summary>
    Public Shared ReadOnly Property MySize As System.Drawing.Size
        Get
            Return New System.Drawing.Size(627, 407)
        End Get
    End Property

    Public Sub ClearField()
        'report title
        Me.qtxtReportName.Clear()
        'sort by
        Me.qcboSortBy.SelectedIndex = 0
        'status
        Me.qcbStatus.SelectedIndex = 0
        'districts
        If __Usersec_RCA660.AllDistrictsOnly Then
            ' The branches test the permission flags in order and the first true one wins: locked
            ' on the first entry, free with the first entry preselected, free with the current
            ' selection kept, or otherwise locked to the user's own district.
            With Me.qcbDistricts
                .Editable = False
                .Enabled = False
                .SelectedIndex = 0
            End With
        ElseIf __Usersec_RCA660.AllOrSelectedDistrict Then
            With Me.qcbDistricts
                .Editable = True
                .SelectedIndex = 0
                .Enabled = True
            End With
        ElseIf __Usersec_RCA660.SelectedDistrict Then
            With Me.qcbDistricts
                .Editable = True
                .Enabled = True
            End With
        Else
            With Me.qcbDistricts
                .Editable = False
                .Enabled = False
            End With
            ' Picks the entry that matches the user's district number, so this user can only
            ' report on that district.
            modGlobal.SelectItemByString(Me.qcbDistricts, TELTANORClass.UserDiNo, True, True, -1, -1)
        End If
        '---
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)


        ' report from period
        Me.qtbReportingPeriodFrom.Clear()
        ' report to period
        Me.qtbReportingPeriodTo.Clear()
        ' each employee on new page
        Me.qchkEmpNewPage.Checked = False

        'Membership Code array
        Me.qtbSTRSMembershipCode1.Clear()
        ' The five membership, account and SSN boxes are each cleared separately; GetData later
        ' reads all five of every group.
        Me.qtbSTRSMembershipCode2.Clear()
        Me.qtbSTRSMembershipCode3.Clear()
        Me.qtbSTRSMembershipCode4.Clear()
        Me.qtbSTRSMembershipCode5.Clear()
        'Account Code array
        Me.qtbSTRSAccountCode1.Clear()
        Me.qtbSTRSAccountCode2.Clear()
        Me.qtbSTRSAccountCode3.Clear()
        Me.qtbSTRSAccountCode4.Clear()
        Me.qtbSTRSAccountCode5.Clear()
        'ssn array
        Me.mskSSN1.Clear()
        Me.mskSSN2.Clear()
        Me.mskSSN3.Clear()
        Me.mskSSN4.Clear()
        Me.mskSSN5.Clear()
        ' Setting the value back to "M" can raise SelectedIndexChanged, which makes the
        ' supplemental boxes read-only again.
        Me.qcbReportingPeriod.SelectedValue = "M"
        ' The supplemental boxes are left empty here, so the Load handler calls DefaultPeriods
        ' afterwards to put "00" back in them.
        Me.txtStartRP.Clear()
        Me.txtEndRP.Clear()
    End Sub

    ''' <summary>
    ''' Returns the finished message through the ByRef argument. Only Shared state and the
    ''' _RCA660form.RCA660 instance are used, not an instance of this class.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        ' Header parts are left-padded with zeros to fixed widths, for example district "5"
        ' becomes "05" and site "12" becomes "0012".
        Dim District As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim UserYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim School As String = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim TransactionName As String = ("RCA660" & "ST" & ".!" & "PJSCH" & ".!" & "PACT         ")
        Dim UserNameOrPassword As String = ("USERNAME" & "PASSWORD" & "ACCOUNT1" & "PP")
        Dim RecordData As String = _RCA660form.RCA660.GetData()
        ' The record length is written as four characters padded with "0", so the record body must
        ' stay short enough to fit in that field.
        Dim RecordLength As String = CoreRoutines.GetFixedLengthString(RecordData.Length, 4, "0"c, False)
        msgSend = (TransactionName & Space(8) & District & School & UserYear & UserNameOrPassword & RecordLength & RecordData)

        ' Records the transaction name of the last request sent.
        __LastStreamFile = TransactionName
    End Sub

    ''' <summary>
    ''' Fields are appended in a fixed order with fixed widths. Moving, adding or resizing any field
    ''' shifts every field after it in the record.
    ''' </summary>
    Private Function GetData() As String
        Dim msgData As New Text.StringBuilder(2000)
        With msgData
            .Append(CoreRoutines.GetFixedLengthString(_RCA660form.RCA660.qtxtReportName.Text, 30, " "c, True))               ' REPORD-TITLE (30 BYTES)
            .Append(CoreRoutines.GetFixedLengthString(Strings.Left(_RCA660form.RCA660.qcboSortBy.Text, 1), 1, " "c, True))   ' REPORD-SEQ (1 BYTES)
            .Append(CoreRoutines.GetFixedLengthString(Me.qcbDistricts.Text, 2, " "c, True))                  ' REPORD-DIST (2 BYTES)

            .Append(FormatNumericTextBox(Me.qtbReportingPeriodFrom))                                         ' SYS-FROM (4 BYTES)
            .Append(FormatNumericTextBox(Me.qtbReportingPeriodTo))                                           ' SYS-TO (4 BYTES)
            .Append(Strings.Left(Me.qcbStatus.Text, 1))                                                      ' REPORT-STATUS (1 BYTE)
            .Append(BooleanToHPYesNo(Me.qchkEmpNewPage.Checked))                                             ' SEP-PAGE (1 BYTE)

            .Append(FormatNumericTextBox(Me.qtbSTRSMembershipCode1))
            .Append(FormatNumericTextBox(Me.qtbSTRSMembershipCode2))
            .Append(FormatNumericTextBox(Me.qtbSTRSMembershipCode3))
            .Append(FormatNumericTextBox(Me.qtbSTRSMembershipCode4))
            .Append(FormatNumericTextBox(Me.qtbSTRSMembershipCode5))

            .Append(FormatNumericTextBox(Me.qtbSTRSAccountCode1))                                            ' SELECT-ACCT-TAB 
            .Append(FormatNumericTextBox(Me.qtbSTRSAccountCode2))
            .Append(FormatNumericTextBox(Me.qtbSTRSAccountCode3))
            .Append(FormatNumericTextBox(Me.qtbSTRSAccountCode4))
            .Append(FormatNumericTextBox(Me.qtbSTRSAccountCode5))

            ' An SSN is sent only if it is numeric and its mask is complete; a partly typed or
            ' empty SSN becomes nine spaces, so all five slots keep their width.
            If IsNumeric(Me.mskSSN1.Text) AndAlso Me.mskSSN1.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN2.Text) AndAlso Me.mskSSN2.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN3.Text) AndAlso Me.mskSSN3.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN4.Text) AndAlso Me.mskSSN4.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN5.Text) AndAlso Me.mskSSN5.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            ' One-character reporting period code, M, B or X.
            .Append(Me.qcbReportingPeriod.SelectedValue.ToString.PadRight(1, " "c))

            ' For monthly-only the supplemental range is sent as four spaces, not the "00" shown
            ' in the boxes; otherwise each number is left-padded with zeros, so "1" is sent as
            ' "01".
            If Me.qcbReportingPeriod.SelectedValue.ToString = "M" Then
                .Append(Space(4))
            Else
                .Append(Me.txtStartRP.Text.PadLeft(2, "0"c))
                .Append(Me.txtEndRP.Text.PadLeft(2, "0"c))
            End If

        End With
        Return msgData.ToString
    End Function


    'PURPOSE: To restrict keypress to numbers only
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    qtbReportingPeriodTo.KeyPress, qtbReportingPeriodFrom.KeyPress, _
    qtbSTRSMembershipCode1.KeyPress, qtbSTRSMembershipCode2.KeyPress, qtbSTRSMembershipCode3.KeyPress, qtbSTRSMembershipCode4.KeyPress, qtbSTRSMembershipCode5.KeyPress, _
    qtbSTRSAccountCode1.KeyPress, qtbSTRSAccountCode2.KeyPress, qtbSTRSAccountCode3.KeyPress, qtbSTRSAccountCode4.KeyPress, qtbSTRSAccountCode5.KeyPress

        ' Blocks every character outside '0' to '9' (codes 48 to 57); for example 'A' (65) is
        ' rejected.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        ' Backspace (code 8) is blocked by the check above, so it is allowed again here to let
        ' users delete.
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub


    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    qtbReportingPeriodTo.Enter, qtbReportingPeriodFrom.Enter, _
    qtbSTRSMembershipCode1.Enter, qtbSTRSMembershipCode2.Enter, qtbSTRSMembershipCode3.Enter, qtbSTRSMembershipCode4.Enter, qtbSTRSMembershipCode5.Enter, _
    qtbSTRSAccountCode1.Enter, qtbSTRSAccountCode2.Enter, qtbSTRSAccountCode3.Enter, qtbSTRSAccountCode4.Enter, qtbSTRSAccountCode5.Enter, _
    qtxtReportName.Enter, txtEndRP.Enter, txtStartRP.Enter

        ' Selects the whole text when a box gets focus, so typing replaces the old value; senders
        ' that are not TELTANORTextBox are ignored.
        Dim objTextBox As TELTANORTextBox
        objTextBox = TryCast(sender, TELTANORTextBox)
        If objTextBox IsNot Nothing Then
            objTextBox.SelectAll()
        End If
    End Sub


    Private Sub ucRCA660_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Clear Starting point district name label
        Me.qlDiName.Text = ""

        'Populate the district dropdown
        If __Usersec_RCA660.SelectedDistrict Then
            ' The second argument differs by permission: True is passed unless the user has the
            ' SelectedDistrict flag.
            modGlobal.LoadDistrictDropdown(Me.qcbDistricts, False, False)
        Else
            modGlobal.LoadDistrictDropdown(Me.qcbDistricts, True, False)   'Load all districts for HR
        End If

        '------------------------------------------------------
        'Trigger district selection event to display district name in the label Me.qlDiName
        '------------------------------------------------------
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        'clear all the fields in the form
        ClearField()

        '------------------------------------------------------
        'Forcing the selection to be "M"
        '------------------------------------------------------
        Me.qcbReportingPeriod.SelectedValue = "M"

        'Supplement textboxes non-editable
        Me.txtStartRP.Editable = False
        Me.txtEndRP.Editable = False

        ' Runs last because ClearField emptied the supplemental boxes; with "M" selected this sets
        ' them both to "00".
        DefaultPeriods()

    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments, which works because neither argument is used. A
    ''' blank district shows "(all districts)"; any other value is looked up by district number.
    ''' </summary>
    Private Sub qcbDistricts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        'Set the district name label in districts selection list box
        Dim Di As String = Trim(Me.qcbDistricts.Text)
        If Di = "" Then
            Me.qlDiName.Text = "(all districts)"
            Exit Sub
        Else
            Me.qlDiName.Text = modGlobal.GetDistrictName(Di)
        End If
    End Sub


    ''' <summary>
    ''' Returns the visible, non-label direct children of grpGroupBox whose Tag is the string "R"
    ''' (surrounding spaces ignored). Nested controls are not searched, and when none match the
    ''' result is Nothing, not an empty array.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim requires As Control() = Nothing
        Dim counter As Integer = 0
        For Each child As Control In grpGroupBox.Controls
            If (Not (child.Tag Is Nothing)) AndAlso (
            (Not child.GetType() Is GetType(TELTANORLabel)) AndAlso
                child.Visible AndAlso
                (child.Tag.GetType Is GetType(String)) AndAlso
                Trim(CType(child.Tag, String)) = "R") Then
                ' The array grows by one element for each match and keeps the order of the
                ' Controls collection.
                ReDim Preserve requires(counter)
                requires(counter) = child
                counter += 1
            End If
        Next
        Return requires
    End Function


    ''' <summary>
    ''' Re-runs the defaults on every edit, so typing a new "from" period overwrites any
    ''' supplemental range the user typed before.
    ''' </summary>
    Private Sub qtbReportingPeriodFrom_TextChanged(sender As Object, e As EventArgs) Handles qtbReportingPeriodFrom.TextChanged
        DefaultPeriods()
    End Sub
    ''' <summary>
    ''' Only non-monthly choices make the supplemental range editable, and the range is then reset
    ''' to its defaults.
    ''' </summary>
    Private Sub qcbReportingPeriod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcbReportingPeriod.SelectedIndexChanged
        'Set supplemental number to none inputable for monthly selection
        If Me.qcbReportingPeriod.SelectedValue.ToString = "M" Then
            txtStartRP.Editable = False
            txtEndRP.Editable = False
        Else
            txtStartRP.Editable = True
            txtEndRP.Editable = True
        End If
        DefaultPeriods()
    End Sub

    ''' <summary>
    ''' If SelectedValue is Nothing, ToString throws and the catch leaves both boxes as they were.
    ''' </summary>
    Private Sub DefaultPeriods()
        Try

            If Me.qcbReportingPeriod.SelectedValue.ToString = "M" Then
                'Monthly only
                Me.txtStartRP.Text = "00"
                Me.txtEndRP.Text = "00"
            Else
                ' The annual default applies only once four digits have been typed: "2413" gives
                ' 01 to 15, while "2412" or a partial "241" gives 01 to 06.
                If Me.qtbReportingPeriodFrom.TextLength = 4 Then
                    If Mid(Me.qtbReportingPeriodFrom.Text, 3, 2) = "13" Then
                        'If it is annual period, default supplemental to TC
                        Me.txtStartRP.Text = "01"
                        Me.txtEndRP.Text = "15"
                    Else
                        Me.txtStartRP.Text = "01"
                        Me.txtEndRP.Text = "06"
                    End If
                Else
                    Me.txtStartRP.Text = "01"
                    Me.txtEndRP.Text = "06"
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' When the text reaches nine characters and the key released was a digit, a Tab is sent to
    ''' move focus to the next control. Releasing arrow or other keys does not move focus.
    ''' </summary>
    Private Sub mskSSN1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles mskSSN1.KeyUp
        Try
            If (Me.mskSSN1.Text.Length = 9) AndAlso IsNumericKey(e.KeyCode) Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same auto-advance as the first SSN box.
    ''' </summary>
    Private Sub mskSSN2_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles mskSSN2.KeyUp
        Try
            If (Me.mskSSN2.Text.Length = 9) AndAlso IsNumericKey(e.KeyCode) Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same auto-advance as the first SSN box.
    ''' </summary>
    Private Sub mskSSN3_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles mskSSN3.KeyUp
        Try
            If (Me.mskSSN3.Text.Length = 9) AndAlso IsNumericKey(e.KeyCode) Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same auto-advance as the first SSN box.
    ''' </summary>
    Private Sub mskSSN4_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles mskSSN4.KeyUp
        Try
            If (Me.mskSSN4.Text.Length = 9) AndAlso IsNumericKey(e.KeyCode) Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same auto-advance as the first SSN box.
    ''' </summary>
    Private Sub mskSSN5_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles mskSSN5.KeyUp
        Try
            If (Me.mskSSN5.Text.Length = 9) AndAlso IsNumericKey(e.KeyCode) Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' True for the top-row digit keys D0 to D9 and the keypad keys NumPad0 to NumPad9; false for
    ''' any other key, including function and navigation keys.
    ''' </summary>
    Private Function IsNumericKey(key As Keys) As Boolean
        Try
            If key >= System.Windows.Forms.Keys.NumPad0 And key <= System.Windows.Forms.Keys.NumPad9 Then
                Return True
            End If
            If key >= System.Windows.Forms.Keys.D0 And key <= System.Windows.Forms.Keys.D9 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
