' A user control that gathers report options: a district from a dropdown, two yes/no checkboxes, a
' name-or-error-code choice, two numeric fields and four child controls. GetData joins these into
' one fixed-order string. The shared Send wraps that string in a message with a fixed header, the
' user's padded district, site and year, a trailer and a length field. Send reads the string from
' the instance held on EntryPoint._RCA900form, so that form and its control must exist first.
' ClearField restores defaults, and the Get/Set pairs pass values straight to the child controls.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRCA900

    Public Event DisplayMsg(ByVal msg As String)

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(632, 483)
        End Get
    End Property

    Public Sub ClearField()
        Me.optDIErrorCode.Checked = False
        Me.optDIName.Checked = True
        ' Throws if the district list is empty.
        Me.qcbDistricts.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name label.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        Me.qchkReportZeroUnits.Checked = False
        Me.qchkCreateRetControlRecords.Checked = False
        Me.qtbStartingPayrollsBefore.Clear()
        Me.qtbEndingPayrollsAfter.Clear()
        Me.ucRetSys1.ClearField()
        Me.UcRetAC1.ClearField()
        Me.UcPaySchedule1.ClearField()
        Me.UcPayType1.ClearField()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)

        Dim district As String
        Dim year As String
        Dim site As String
        Dim header As String
        Dim trailer As String
        Dim dataFromScreen As String
        Dim sendLength As String

        ' PadLeft only pads short values, so a district of "7" becomes "07" and a site of "12"
        ' becomes "0012", while a longer value passes through unchanged.
        district = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        year = TELTANORClass.UserYear.PadLeft(2, "0"c)
        site = TELTANORClass.UserSite.PadLeft(4, "0"c)
        'Header
        header = "RCA900ST.!PJSCH.!PACT         "
        'Trailer
        trailer = "USERNAMEPASSWORDACCOUNT1PP"

        ' Send is Shared and has no Me, so it reads the screen data from the form's instance.
        dataFromScreen = EntryPoint._RCA900form.RCA900.GetData

        'Length of data from screen information
        sendLength = CoreRoutines.GetFixedLengthString(dataFromScreen.Length, 4, "0"c, False)

        ' The message is the header, 8 spaces, district, site, year, trailer, the four-character
        ' length and then the screen data, in that order.
        msgSend = header & Space(8) & district & site & year & trailer & sendLength & dataFromScreen

        EntryPoint.__LastStreamFile = header

    End Sub

    Private Function GetData() As String

        Dim sb As New System.Text.StringBuilder(2000)

        With sb
            ' The append order is the data layout, so moving or resizing any piece shifts every
            ' field after it. The district text is appended as it is, without padding.
            .Append(Me.qcbDistricts.Text)
            .Append(BooleanToHPYesNo(Me.qchkReportZeroUnits.Checked))
            ' Appends "1" when sorting by name and "2" when the error code option is chosen.
            If Me.optDIName.Checked = True Then
                .Append("1")
            Else
                .Append("2")
            End If
            .Append(BooleanToHPYesNo(Me.qchkCreateRetControlRecords.Checked))
            ' Each payroll count is trimmed and then fixed at two characters, padded with spaces.
            .Append(CoreRoutines.GetFixedLengthString(Trim(Me.qtbStartingPayrollsBefore.Text), 2, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(Trim(Me.qtbEndingPayrollsAfter.Text), 2, " "c, True))
            .Append(Me.ucRetSys1.GetValuesAsString)
            .Append(Me.UcRetAC1.GetValuesAsString())
            .Append(Me.UcPaySchedule1.GetValuesAsString())
            .Append(Me.UcPayType1.GetValuesAsString())
        End With

        Return sb.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbStartingPayrollsBefore.KeyPress, qtbEndingPayrollsAfter.KeyPress
        ' Only the keys '0' to '9' (codes 48 to 57) are accepted. The check below lets backspace
        ' (code 8) through as well.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA900_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.qlDiName.Text = ""
        LoadDistrictDropdown(Me.qcbDistricts, False, False)
        Me.qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ' ClearField reselects the first district and resets every other field to its default.
        Me.ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()

        ' Returns Nothing rather than an empty array when no field is tagged as required, so
        ' callers must check for Nothing.
        Dim ctlList() As Control = Nothing  'Nothing initially
        Dim idx As Integer = 0  'Initial index 

        For Each ctl As Control In Me.grpGroupBox.Controls
            ' Only direct children of the group box are checked, and labels and hidden controls
            ' are skipped.
            If Not ctl.Tag Is Nothing AndAlso Not ctl.GetType Is GetType(TELTANORLabel) AndAlso ctl.Visible Then
                If ctl.Tag.GetType Is GetType(String) Then  'If there is a Tag, it should be a String reflecting whether or not the field is required ('R') or not

                    ' The tag must trim to exactly "R". A lowercase "r" is not treated as
                    ' required.
                    If Trim(CStr(ctl.Tag)) = "R" Then
                        ReDim Preserve ctlList(idx)  'Increment array 
                        ctlList(idx) = ctl  'Add Required Field to array 
                        idx += 1
                    End If
                End If
            End If
        Next
        Return ctlList
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles qtbStartingPayrollsBefore.Enter,
                                                                                    qtbEndingPayrollsAfter.Enter

        ' Selecting all the text on entry means that typing replaces the old value.
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If Not tb Is Nothing Then
            tb.SelectAll()
        End If
    End Sub

    Private Sub NumericTELTANORTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbStartingPayrollsBefore.Validating, qtbEndingPayrollsAfter.Validating

        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If Not tb Is Nothing Then
            FormatNumericTextBox(tb)
        End If
    End Sub

    Public Function GetRetSysValues() As String()

        Return Me.ucRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(ByVal values() As String)

        Me.ucRetSys1.SetValues(values)
    End Sub

    Public Function GetRetACValues() As String()

        Return Me.UcRetAC1.GetValues(True)
    End Function

    Public Sub SetRetACValues(ByVal values() As String)

        Me.UcRetAC1.SetValues(values)
    End Sub

    Public Function GetPayScheduleValues() As String()

        Return Me.UcPaySchedule1.GetValues(True)
    End Function

    Public Sub SetPayScheduleValues(ByVal values() As String)

        Me.UcPaySchedule1.SetValues(values)
    End Sub

    Public Function GetPayTypeValues() As String()

        Return Me.UcPayType1.GetValues(True)
    End Function

    Public Sub SetPayTypeValues(ByVal values() As String)

        Me.UcPayType1.SetValues(values)
    End Sub


    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Me.qlDiName.Text = ""
        Me.qlDiName.Text = GetDistrictName(qcbDistricts.Text)
    End Sub

    ''' <summary>
    ''' Answers the child's request with ucRetSys1's current values, so UcRetAC1 can read them
    ''' without holding a reference to that control.
    ''' </summary>
    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes

        RetSysCodes = Me.ucRetSys1.GetValuesAsString()

    End Sub

End Class
