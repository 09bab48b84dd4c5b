' Collects the options for the RCA670 report and turns them into one fixed-width request string.
' The constructor fills the reporting-period combo from a three-row table. Load fills the district
' list, resets the fields through ClearField and sets the start and end periods through
' DefaultPeriods. Send is Shared; it builds a header from the user's district, site and year, then
' appends a four-digit length and the body that GetData builds from the instance held in
' _RCA670form.RCA670. Key handlers limit input and move focus, and GetRequiredFields lets a caller
' find the controls tagged as required.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRCA670

    ''' <summary>
    ''' Shared, so a host can size a container to 655 by 430 pixels before it creates the control.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(655, 430)
        End Get
    End Property

    ''' <summary>
    ''' Backing list for qcbReportingPeriod. Its Code column is the value GetData sends, and "M" is
    ''' the code that locks the start and end period boxes and sets them to zero.
    ''' </summary>
    Private _ReportPeriodDataTable As New DataTable("ReportPeriod")

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'build table of report period and code.  Set them as the combobox datasource.
        Try
            ' The columns are added before any row, so NewRow carries Code and Display. Any
            ' exception here is swallowed, and the combo keeps whatever rows were already added.
            With _ReportPeriodDataTable
                Dim dr As DataRow
                .Clear()
                .Columns.Add("Code", System.Type.GetType("System.String"))
                .Columns.Add("Display", System.Type.GetType("System.String"))
                'Monthly only
                dr = .NewRow
                dr("Code") = "M"
                dr("Display") = "Monthly Only"
                .Rows.Add(dr)
                'Adjustments w/ Monthly
                dr = .NewRow
                dr("Code") = "B"
                dr("Display") = "Monthly + Adjustments"
                .Rows.Add(dr)
                'Adjustments w/o Monthly
                dr = .NewRow
                dr("Code") = "X"
                dr("Display") = "Adjustments Only"
                .Rows.Add(dr)
            End With
        Catch ex As Exception

        End Try


        With qcbReportingPeriod
            .DataSource = _ReportPeriodDataTable
            .ValueMember = "Code"
            .DisplayMember = "Display"
            .DropDownWidth = 100
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .Sorted = False
            ' Selects the "Monthly Only" row by its code, which works only because ValueMember is
            ' set above.
            .SelectedValue = "M"
        End With


    End Sub

    ''' <summary>
    ''' Puts the form back to its defaults. The district combo's state depends on which
    ''' __Usersec_RCA670 flag is true first, checked in the order shown.
    ''' </summary>
    Public Sub ClearField()

        qtxtReportName.Clear()
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = 0
        qcbPERSCoverageCode.SelectedIndex = 0
        qcbPERSWorkSchedule.SelectedIndex = 0
        'Determines whether district should all be 1 or the users available default district.
        If __Usersec_RCA670.AllDistrictsOnly Then
            qcbDistricts.Editable = False
            qcbDistricts.Enabled = False
            qcbDistricts.SelectedIndex = 0
        ElseIf __Usersec_RCA670.AllOrSelectedDistrict Then
            qcbDistricts.Editable = True
            qcbDistricts.SelectedIndex = 0
            qcbDistricts.Enabled = True
        ElseIf __Usersec_RCA670.SelectedDistrict Then
            qcbDistricts.Editable = True
            qcbDistricts.Enabled = True
        Else
            qcbDistricts.Editable = False
            qcbDistricts.Enabled = False
            ' When none of the three flags is set, the user is held to their own district by
            ' selecting the item that matches TELTANORClass.UserDiNo.
            SelectItemByString(qcbDistricts, TELTANORClass.UserDiNo, True, True, -1, -1)
        End If
        ' Setting the selection in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name label.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qtbReportingPeriodFrom.Clear()
        qtbReportingPeriodTo.Clear()
        qchkEmpNewPage.Checked = False
        qcbPERSCoverageCode.SelectedIndex = 0
        qcbPERSWorkSchedule.SelectedIndex = 0
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
        qcbReportingPeriod.SelectedValue = "M"
        txtStartRP.Clear()
        txtEndRP.Clear()

    End Sub

    ''' <summary>
    ''' Header layout: the program name literal, 8 spaces, the district padded to 2, the site padded
    ''' to 4, the year padded to 2, the pointer literal, then the body length and the body. For
    ''' example, UserDiNo "5" becomes "05". PadLeft never shortens, so a longer value widens its
    ''' field and moves everything after it. __LastStreamFile records the program name that was
    ''' used.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim sDistrictCode As String
        Dim sYear As String
        Dim sCenterTable As String
        sDistrictCode = TELTANORClass.UserDiNo.PadLeft(2, "0")
        sYear = TELTANORClass.UserYear.PadLeft(2, "0")
        sCenterTable = TELTANORClass.UserSite.PadLeft(4, "0")

        Dim sProgName As String = "RCA670ST.!PJSCH.!PACT         "
        Dim sPointer As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim sData As String = _RCA670form.RCA670.GetData()

        Dim sFixedLength As String = GetFixedLengthString(sData.Length, 4, "0"c, False)
        msgSend = sProgName & Space(8) & sDistrictCode & sCenterTable & sYear & sPointer & sFixedLength & sData
        __LastStreamFile = sProgName
    End Sub

    ''' <summary>
    ''' Each field sits at a fixed position in the body, so changing one width or the order moves
    ''' every later field.
    ''' </summary>
    Private Function GetData() As String
        Dim sbBuffer As New Text.StringBuilder(2000)
        With sbBuffer
            ' The report name is left-justified to 30 characters, and the sort field is the first
            ' character of the sort combo's text.
            .Append(GetFixedLengthString(_RCA670form.RCA670.qtxtReportName.Text, 30, " ", True))
            .Append(GetFixedLengthString(Strings.Left(_RCA670form.RCA670.qcboSortBy.Text, 1), 1, " ", True))
            .Append(GetFixedLengthString(qcbDistricts.Text, 2, " ", True))

            .Append(FormatNumericTextBox(qtbReportingPeriodFrom))
            .Append(FormatNumericTextBox(qtbReportingPeriodTo))
            ' The status, PERS coverage and work-schedule fields are each the first character of
            ' their combo's text.
            .Append(Strings.Left(qcbStatus.Text, 1))
            .Append(BooleanToHPYesNo(qchkEmpNewPage.Checked))
            .Append(Strings.Left(qcbPERSCoverageCode.Text, 1))
            .Append(Strings.Left(qcbPERSWorkSchedule.Text, 1))
            'txtSSN1, 9, Justify_Left
            If IsNumeric(mskSSN1.Text) Then
                If mskSSN1.MaskCompleted Then
                    .Append(GetFixedLengthString(Trim(mskSSN1.Text), 9, " ", True))
                Else
                    .Append(Space(9))
                End If
            Else
                .Append(Space(9))
            End If
            'txtSSN2, 9, Justify_Left
            If IsNumeric(mskSSN2.Text) Then
                If mskSSN2.MaskCompleted Then
                    .Append(GetFixedLengthString(Trim(mskSSN2.Text), 9, " ", True))
                Else
                    .Append(Space(9))
                End If
            Else
                .Append(Space(9))
            End If
            'txtSSN3, 9, Justify_Left
            If IsNumeric(mskSSN3.Text) Then
                If mskSSN3.MaskCompleted Then
                    .Append(GetFixedLengthString(Trim(mskSSN3.Text), 9, " ", True))
                Else
                    .Append(Space(9))
                End If
            Else
                .Append(Space(9))
            End If
            'txtSSN4, 9, Justify_Left
            If IsNumeric(mskSSN4.Text) Then
                If mskSSN4.MaskCompleted Then
                    .Append(GetFixedLengthString(Trim(mskSSN4.Text), 9, " ", True))
                Else
                    .Append(Space(9))
                End If
            Else
                .Append(Space(9))
            End If
            'txtSSN5, 9, Justify_Left
            If IsNumeric(mskSSN5.Text) Then
                If mskSSN5.MaskCompleted Then
                    .Append(GetFixedLengthString(Trim(mskSSN5.Text), 9, " ", True))
                Else
                    .Append(Space(9))
                End If
            Else
                .Append(Space(9))
            End If
            'Add reporting period code
            .Append(qcbReportingPeriod.SelectedValue.ToString.PadRight(1, " "c))
            'if blank for monthly, else 4 digit start and end period
            If qcbReportingPeriod.SelectedValue.ToString = "M" Then
                'monthly - start and end are BLANK
                .Append(Space(4))
            Else
                'full field selection
                .Append(txtStartRP.Text.PadLeft(2, "0"c))
                ' The period section is the one-character code followed by four characters. "M"
                ' adds four spaces; any other code adds start and end, each zero-padded to two. So
                ' "B" with start 1 and end 7 yields "B0107".
                .Append(txtEndRP.Text.PadLeft(2, "0"c))
            End If
        End With
        Return sbBuffer.ToString()
    End Function

    ''' <summary>
    ''' Lets through only '0' to '9' (character codes 48 to 57) and backspace (8); for example, 'a'
    ''' is discarded.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbReportingPeriodTo.KeyPress, qtbReportingPeriodFrom.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub


    ''' <summary>
    ''' Selects the existing text on entry so that typing replaces it. Senders that are not
    ''' TELTANORTextBox are ignored.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter, qtbReportingPeriodTo.Enter, qtbReportingPeriodFrom.Enter, txtEndRP.Enter, txtStartRP.Enter
        Dim t As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If t IsNot Nothing Then t.SelectAll()
    End Sub

    ''' <summary>
    ''' The order matters. The district list must be loaded before ClearField selects index 0 or the
    ''' user's district. The period boxes are locked for the monthly default before DefaultPeriods
    ''' writes "0" into them. In SelectedDistrict mode the loader gets False as its second argument;
    ''' otherwise it gets True.
    ''' </summary>
    Private Sub ucRCA670_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlDiName.Text = ""
        If __Usersec_RCA670.SelectedDistrict Then
            LoadDistrictDropdown(qcbDistricts, False, False)
        Else
            LoadDistrictDropdown(qcbDistricts, True, False)
        End If
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
        qcbReportingPeriod.SelectedValue = "M"
        txtStartRP.Editable = False
        txtEndRP.Editable = False
        DefaultPeriods()


    End Sub

    ''' <summary>
    ''' A blank district text is shown as all districts. Any other value is looked up through
    ''' GetDistrictName.
    ''' </summary>
    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim sDi As String
        sDi = Trim(qcbDistricts.Text)
        If sDi = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(sDi)
        End If
    End Sub

    ''' <summary>
    ''' Scans only the direct children of grpGroupBox, skipping labels, hidden controls and tags
    ''' that are not strings. A tag that trims to "R" marks a required control. The array grows by
    ''' one per match and stays Nothing when none match, so callers must check for Nothing rather
    ''' than for an empty array.
    ''' </summary>
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim ctls() As System.Windows.Forms.Control = Nothing
        Dim ctlCount As Integer = 0
        Dim oControl As System.Windows.Forms.Control
        For Each oControl In grpGroupBox.Controls
            If oControl.Tag IsNot Nothing AndAlso oControl.GetType IsNot GetType(TELTANORLabel) AndAlso oControl.Visible = True Then
                If oControl.Tag.GetType Is GetType(String) Then
                    If Trim(CType(oControl.Tag, String)) = "R" Then
                        ReDim Preserve ctls(ctlCount)
                        ctls(ctlCount) = oControl
                        ctlCount += 1
                    End If
                End If
            End If
        Next oControl
        Return ctls
    End Function

    ''' <summary>
    ''' Any edit of the From box resets the start and end period boxes to their defaults,
    ''' overwriting values the user typed.
    ''' </summary>
    Private Sub qtbReportingPeriodFrom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbReportingPeriodFrom.TextChanged
        DefaultPeriods()

    End Sub

    ''' <summary>
    ''' Codes other than "M" unlock the period boxes, and DefaultPeriods then fills them.
    ''' </summary>
    Private Sub qcbReportingPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbReportingPeriod.SelectedIndexChanged
        If qcbReportingPeriod.SelectedValue.ToString = "M" Then
            txtStartRP.Editable = False
            txtEndRP.Editable = False
        Else
            txtStartRP.Editable = True
            txtEndRP.Editable = True
        End If
        DefaultPeriods()
    End Sub

    ''' <summary>
    ''' Monthly gives "0" and "0"; any other code gives "1" and "7". If SelectedValue is Nothing,
    ''' ToString throws, the exception is swallowed and both boxes keep their text.
    ''' </summary>
    Private Sub DefaultPeriods()
        Try
            If qcbReportingPeriod.SelectedValue.ToString = "M" Then
                txtStartRP.Text = "0"
                txtEndRP.Text = "0"
                Exit Sub
            End If
            txtStartRP.Text = "1"
            txtEndRP.Text = "7"
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Moves focus on automatically. Once the text reaches 9 characters and the released key was a
    ''' digit, a Tab keystroke moves to the next control. The handlers for the other four boxes
    ''' repeat this.
    ''' </summary>
    Private Sub mskSSN1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskSSN1.KeyUp
        Try
            If mskSSN1.Text.Length = 9 Then
                If IsNumericKey(e.KeyCode) Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mskSSN2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskSSN2.KeyUp
        Try
            If mskSSN2.Text.Length = 9 Then
                If IsNumericKey(e.KeyCode) Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mskSSN3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskSSN3.KeyUp
        Try
            If mskSSN3.Text.Length = 9 Then
                If IsNumericKey(e.KeyCode) Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mskSSN4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskSSN4.KeyUp
        Try
            If mskSSN4.Text.Length = 9 Then
                If IsNumericKey(e.KeyCode) Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mskSSN5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskSSN5.KeyUp
        Try
            If mskSSN5.Text.Length = 9 Then
                If IsNumericKey(e.KeyCode) Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keys values 96 to 105 are NumPad0 to NumPad9, and 48 to 57 are D0 to D9, so both keypad
    ''' digits and top-row digits count.
    ''' </summary>
    Private Function IsNumericKey(ByVal key As Keys) As Boolean
        Try
            If key >= 96 And key <= 105 Then
                Return True
            ElseIf key >= 48 And key <= 57 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
