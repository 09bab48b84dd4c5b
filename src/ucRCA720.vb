' Collects a district, a retirement-system selection and up to five SSNs, and turns them into a
' fixed-width record with a header. The shared Send reads that record from the form instance held
' by EntryPoint through GetData. It puts a header in front of the record, made of the stream file,
' the user's district, site and year, a fixed identification field and a four-character data
' length. It also stores the stream file on EntryPoint. ClearField and the Load handler reset the
' district combo and refresh the name label through the selection handler.
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Helpers
Imports TELTANORSystem.SystemTypes

Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Imports TELTANORNetDatabases.DBDataAccessServices.SqlDBAccess.MSSQL
Imports TELTANORNetDatabases.DBDataAccessServices.Services
Imports TELTANORNetDatabases.DBDataAccessServices.SqlDBAccess
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Forms

Imports TELTANORNetControls.GUI

Imports SolteZa.modConstants
Imports SolteZa.modGlobal


Public Class ucRCA720


#Region "conroll properties"

  ''' <summary>
  ''' Shared, so the size can be read without creating an instance; each call returns a new Size.
  ''' </summary>
  Public Shared ReadOnly Property MySize() As Drawing.Size
    Get
      Return New Drawing.Size(587, 180)
    End Get
  End Property

#End Region


#Region "Methods"

  Public Sub ClearField()
    qcbDistricts.SelectedIndex = 0
    ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler is
    ' called directly to refresh qlDiName.
    qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

    UcRetSys1.ClearField()

    mskSSN1.Clear()
    mskSSN2.Clear()
    mskSSN3.Clear()
    mskSSN4.Clear()
    mskSSN5.Clear()
  End Sub

  Public Shared Sub Send(ByRef msgSend As String)
    ' PadLeft only pads: "7" becomes "07", but a longer value passes through whole and shifts
    ' every later header position.
    Dim _diNo As String = UserDiNo.PadLeft(2, "0")
    Dim _year As String = UserYear.PadLeft(2, "0")
    Dim _siteCode As String = UserSite.PadLeft(4, "0")

    Dim _stf As String = "RCA720ST.!PJSCH.!PACT         "  'stream file
    Dim _idPassAct As String = "USERNAMEPASSWORDACCOUNT1PP"

    'get data
    Dim _dataToSend As String = EntryPoint._RCA720form.RCA720.GetData()

    'get data length and convert it to string of constant length
    Dim _dataLenAsString As String = GetFixedLengthString(_dataToSend.Length, 4, "0", Nothing)

    'finally build header
    msgSend = _stf & Space(8) & _diNo & _siteCode & _year & _idPassAct & _dataLenAsString & _dataToSend

    ' Keeps the stream file just sent so other code can see which request went out last.
    EntryPoint.__LastStreamFile = _stf

  End Sub

  Private Function GetData() As String
    Dim _line As New System.Text.StringBuilder(2000)
    With _line
      .Append(GetFixedLengthString(qcbDistricts.Text, 2, " ", True))    'SFILE field (pos 1 - 2)

      .Append(UcRetSys1.GetValuesAsString())                            'RSSELCTNG, RSYSFILE, YEAR and cycle (pos 3 - 8)

      ' Both checks are needed: a partly typed mask fails MaskCompleted, and mask prompt
      ' characters make IsNumeric false. A rejected slot becomes nine spaces, so later SSN
      ' positions never shift.
      If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted Then
        .Append(GetFixedLengthString(Trim(mskSSN1.Text), 9, " ", True))   'SSN field (pos 9 - 17)
      Else
        .Append(Space(9))
      End If
      If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted Then
        .Append(GetFixedLengthString(Trim(mskSSN2.Text), 9, " ", True))   'SSN field (pos 18 - 26)
      Else
        .Append(Space(9))
      End If
      If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted Then
        .Append(GetFixedLengthString(Trim(mskSSN3.Text), 9, " ", True))   'SSN field (pos 27 - 35)
      Else
        .Append(Space(9))
      End If
      If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted Then
        .Append(GetFixedLengthString(Trim(mskSSN4.Text), 9, " ", True))   'SSN field (pos 36 - 44)
      Else
        .Append(Space(9))
      End If
      If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted Then
        .Append(GetFixedLengthString(Trim(mskSSN5.Text), 9, " ", True))   'SSN field (pos 45 - 53)
      Else
        .Append(Space(9))
      End If
    End With

    Return _line.ToString()

  End Function

  ''' <summary>
  ''' Blocks every character outside codes 48–57 ('0'–'9'), then allows backspace (8) again so
  ''' digits can still be deleted.
  ''' </summary>
  Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskSSN1.KeyPress, mskSSN2.KeyPress, mskSSN3.KeyPress, mskSSN4.KeyPress, mskSSN5.KeyPress
    If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
      e.Handled = True
    End If

    If Asc(e.KeyChar) = 8 Then e.Handled = False
  End Sub

#End Region


#Region "Event Handlers"

  Private Sub ucRCA720_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    qlDiName.Text = ""

    LoadDistrictDropdown(qcbDistricts, True, False)

    qcbDistricts.SelectedIndex = 0
    qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

    ' ClearField repeats the district reset and also clears the retirement-system control and all
    ' five SSN boxes.
    ClearField()
  End Sub

  Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
    Dim _diNo As String = Trim(qcbDistricts.Text)

    ' A blank district means no filter, so the label shows "(all districts)" instead of looking up
    ' a name.
    If _diNo = "" Then
      qlDiName.Text = "(all districts)"
      Exit Sub
    End If

    qlDiName.Text = GetDistrictName(_diNo)
  End Sub

  ''' <summary>
  ''' Collects visible non-label controls in grpGroupBox whose string Tag is "R", growing the array
  ''' one slot per match. It returns Nothing rather than an empty array when nothing matches.
  ''' </summary>
  Friend Function GetRequiredFields() As Control()
    Dim _rc As Control() = Nothing
    Dim iCol As Integer = 0

    For Each _ctl As Control In grpGroupBox.Controls
      If _ctl.Tag IsNot Nothing AndAlso _ctl.GetType IsNot GetType(TELTANORLabel) Then
        If _ctl.Visible AndAlso _ctl.Tag.GetType Is GetType(String) Then
          If Trim(CStr(_ctl.Tag)) = "R" Then
            ReDim Preserve _rc(iCol)
            _rc(iCol) = _ctl
            iCol += 1
          End If
        End If
      End If
    Next
    Return _rc
  End Function

  ''' <summary>
  ''' Has no Handles clause, so it runs only where attached with AddHandler; senders that are not
  ''' TELTANORTextBox are ignored.
  ''' </summary>
  Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim qTxtBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
    If qTxtBox IsNot Nothing Then
      qTxtBox.SelectAll()
    End If
  End Sub
#End Region

  Public Function GetRetSysValues() As String()
    Return UcRetSys1.GetValues(True)
  End Function

  Public Sub SetRetSysValues(ByVal values() As String)
    'set values into RetSys object
    UcRetSys1.SetValues(values)
  End Sub


#Region " Sub Objects Information"

  Private WithEvents _SelectorForm As frmMasterFileSelectOrig

#End Region

End Class
