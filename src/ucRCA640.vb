' Collects the report's parameters and packs them into one fixed-width request string: a report
' name, a sort letter, days and hours, a district, the retirement-system, account and pay-code
' selections from three child controls, and up to five SSNs. Load fills the district list and then
' calls ClearField, which sets the district combo according to the user's RCA640 permission flags.
' The shared Send method reads GetData from the control held at EntryPoint._RCA640form.RCA640, not
' from Me. It then wraps that payload in a header made of the terminal name, district, site, year,
' security buffer and payload length.
Option Strict Off
Option Explicit On
Imports System.Text

Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase.TimeAndMoney
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Public Class ucRCA640
#Region "Private Variables"
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    ''' <summary>
    ''' Set to "0" by ClearField and appended as the final character of GetData.
    ''' </summary>
    Private usByte1 As String
#End Region

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(631, 358)
        End Get
    End Property
    ''' <summary>
    ''' The permission flags are tested in order, and the first true one wins. Only the
    ''' SelectedDistrict case leaves the current selection alone. The fallback locks the combo to
    ''' the user's own district.
    ''' </summary>
    Public Sub ClearField()

        qtxtReportName.Clear()
        qcboSortBy.SelectedIndex = 0
        usByte1 = "0"
        If EntryPoint.__Usersec_RCA640.AllDistrictsOnly Then
            Me.qcbDistricts.Editable = False
            Me.qcbDistricts.Enabled = False
            Me.qcbDistricts.SelectedIndex = 0
        ElseIf EntryPoint.__Usersec_RCA640.AllOrSelectedDistrict Then
            Me.qcbDistricts.Editable = True
            Me.qcbDistricts.SelectedIndex = 0
            Me.qcbDistricts.Enabled = True
        ElseIf EntryPoint.__Usersec_RCA640.SelectedDistrict Then
            Me.qcbDistricts.Editable = True
            Me.qcbDistricts.Enabled = True
        Else
            Me.qcbDistricts.Editable = False
            Me.qcbDistricts.Enabled = False
            SelectItemByString(Me.qcbDistricts, TELTANORClass.UserDiNo, True, True, -1, -1)
        End If
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to keep the district-name label in step with the combo.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        UcRetSys1.ClearField()
        UcPayCodes1.ClearField()
        UcRetAC1.ClearField()

        qtbDays.Clear()
        qtbHours.Clear()

        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()

    End Sub


    ''' <summary>
    ''' Shared, so the payload is taken from the form's control instance; the result is returned
    ''' through msgSend.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim st_di As String
        Dim st_year As String
        Dim st_site As String

        ' PadLeft only pads and never truncates. For example, district "5" becomes "05", but a
        ' value longer than the width is kept whole and shifts every later header field.
        st_di = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        st_year = TELTANORClass.UserYear.PadLeft(2, "0"c)
        st_site = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim lsTerminalName As String
        Dim lsUserSecurityBuffer As String

        'send the terminal and security
        lsTerminalName = "RCA640ST.!PJSCH.!PACT         "
        lsUserSecurityBuffer = "USERNAMEPASSWORDACCOUNT1PP"

        'send the data
        Dim st_data As String = EntryPoint._RCA640form.RCA640.GetData

        ' The payload length is written as a 4-character zero-filled count.
        Dim st_data_length As String = CoreRoutines.GetFixedLengthString((st_data.Length), 4, "0"c, False)

        msgSend = lsTerminalName & Space(8) & st_di & st_site & st_year & lsUserSecurityBuffer & st_data_length & st_data

        ' Records the terminal name of the last message built.
        EntryPoint.__LastStreamFile = lsTerminalName
    End Sub

    ''' <summary>
    ''' Each field occupies a fixed slot, so the order and widths of these appends define the record
    ''' layout. The three child strings go between the district slot and the SSN slots.
    ''' </summary>
    Private Function GetData() As String
        Dim s As New StringBuilder(2000)
        With s
            .Append(CoreRoutines.GetFixedLengthString(qtxtReportName.Text, 30, " "c, True))  'limited to 30 bytes
            ' Only the first letter of the sort choice is sent.
            .Append(CoreRoutines.GetFixedLengthString(Strings.Left(qcboSortBy.Text, 1), 1, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(Trim(qtbDays.Text), 8, "0"c, False))
            .Append(CoreRoutines.GetFixedLengthString(Trim(qtbHours.Text), 8, "0"c, False))
            .Append(CoreRoutines.GetFixedLengthString(Me.qcbDistricts.Text, 2, " "c, True))
            .Append(UcRetSys1.GetValuesAsString)
            .Append(UcRetAC1.GetValuesAsString)
            .Append(UcPayCodes1.GetValuesAsString)

            ' An SSN is sent only when its mask is complete and the text is numeric. Otherwise
            ' nine blanks keep the later SSN slots in position.
            If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If

            ' A 155-space filler comes before the trailing usByte1 character.
            s.Append(Space(155))
            'BByte1
            s.Append(usByte1)
        End With
        GetData = s.ToString
    End Function

    ''' <summary>
    ''' Rejects every non-digit key first. The backspace check runs afterwards so that it can
    ''' re-allow deletion; reversing the two steps would block backspace.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
    qtbHours.KeyPress, qtbDays.KeyPress

        If (Asc(e.KeyChar) < Asc("0")) Or (Asc(e.KeyChar) > Asc("9")) Then
            e.Handled = True
        End If

        ' Handle backspaces...
        If (Asc(e.KeyChar) = System.Windows.Forms.Keys.Back) Then
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' The district list is built with the second argument True except in SelectedDistrict mode.
    ''' ClearField then applies the permission rules to that list.
    ''' </summary>
    Private Sub ucRCA640_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        qlDiName.Text = ""

        If EntryPoint.__Usersec_RCA640.SelectedDistrict Then
            LoadDistrictDropdown(qcbDistricts, False, False)
        Else
            LoadDistrictDropdown(qcbDistricts, True, False)
        End If
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim di As String
        di = Trim(qcbDistricts.Text)
        ' A blank district means the report covers all districts.
        If di = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(di)
        End If
    End Sub
    ''' <summary>
    ''' Returns the visible, non-label direct children of grpGroupBox whose Tag is the string "R"
    ''' after trimming. The array grows by one for each match, and Nothing is returned rather than
    ''' an empty array when nothing matches.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim ctls As Control() = Nothing
        Dim idx As Integer = 0
        For Each crl As Control In Me.grpGroupBox.Controls
            If crl.Tag IsNot Nothing Then
                If crl.GetType IsNot GetType(TELTANORLabel) AndAlso crl.Visible Then
                    If crl.Tag.GetType Is GetType(String) AndAlso Trim(CType(crl.Tag, String)) = "R" Then
                        ReDim Preserve ctls(idx)
                        ctls(idx) = crl
                        idx += 1
                    End If
                End If
            End If
        Next
        Return ctls
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter _
        , qtbDays.Enter, qtbHours.Enter

        ' Selecting all text on entry lets typing replace the old value.
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb IsNot Nothing Then
            tb.SelectAll()
        End If
    End Sub

    Public Function GetRetSysValues() As String()
        Return UcRetSys1.GetValues(True)
    End Function
    Public Sub SetRetSysValues(ByVal values() As String)
        UcRetSys1.SetValues(values)
    End Sub
    Public Function GetRetACValues() As String()
        Return UcRetAC1.GetValues(True)
    End Function
    Public Sub SetRetACValues(ByVal values() As String)
        UcRetAC1.SetValues(values)
    End Sub
    Public Function GetPayCodeValues() As String()
        Return UcPayCodes1.GetValues(True)
    End Function
    Public Sub SetPayCodeValues(ByVal values() As String)
        UcPayCodes1.SetValues(values)
    End Sub

    ''' <summary>
    ''' UcRetAC1 raises this event with a ByRef argument; the handler fills it with the current
    ''' retirement-system string.
    ''' </summary>
    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        RetSysCodes = UcRetSys1.GetValuesAsString
    End Sub
End Class
