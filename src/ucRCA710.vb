Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DatabaseControls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem
Imports System.Text
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetRestClients
Imports TELTANORSystem.DataUtilities
Imports SolteZa.frmMasterFileSelectOrig

Partial Public Class ucRCA710

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

#Region " Methods & Functions "

    ''' <summary>
    ''' Must stay equal to the Size set in InitializeComponent, 663 by 307.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Drawing.Size
        Get
            Return New Drawing.Size(663, 307)
        End Get
    End Property

    Public Sub ClearField()

        Me.qchkInitializeAccumulators.Checked = False
        Me.qchkInitializeSubstituteData.Checked = False

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted. The handler is
        ' called directly so qlDiName matches the selection.
        Me.qcbDistricts.SelectedIndex = 0
        Call Me.qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        UcRetSys1.ClearField()
        UcRetAC1.ClearField()

        Me.qdpFromDatePaid.ClearDate()
        Me.qdpToDatePaid.ClearDate()

        Me.mskSSN1.Clear()
        Me.mskSSN2.Clear()
        Me.mskSSN3.Clear()
        Me.mskSSN4.Clear()
        Me.mskSSN5.Clear()

    End Sub

    ''' <summary>
    ''' The finished request is returned through msgSend. EntryPoint.__LastStreamFile is also set to
    ''' the run code.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)

        Dim TELTANORDi As String         ' DISTRICT A
        Dim TELTANORDiYr As String       ' YEAR WITHIN DISTRICT A
        Dim TELTANORDiSite As String     ' SITE WITHIN DISTRICT A
        '
        Dim MyReqCode As String     ' REQUESTED RUN 
        Dim LoginStr As String      ' LOGIN STRING
        '
        Dim CurLen As String
        Dim strData As String
        '
        ' COLLECT USER VARS
        '       
        TELTANORDi = TELTANORClass.UserDiNo.PadLeft(2, CChar("0")) ' DISTRICT
        ' PadLeft only pads and never truncates. A district, year or site longer than its width
        ' shifts every later field in the message.
        TELTANORDiYr = TELTANORClass.UserYear.PadLeft(2, CChar("0")) ' YEAR
        TELTANORDiSite = TELTANORClass.UserSite.PadLeft(4, CChar("0")) ' SITE 
        '
        ' BUILD REQUIRED DATA STRING
        ' BUILD REQUESTED RUN
        '
        MyReqCode = "RCA710ST" & "." & "!PJSCH" & "." & "!PACT" & Space(9)
        LoginStr = "USERNAME" & "PASSWORD" & "ACCOUNT1PP"
        '
        strData = EntryPoint._RCA710form.RCA710.GetData
        ' The data length goes in a four-character field filled with "0". It counts strData, so
        ' any width change in GetData changes this value.
        CurLen = TELTANORNetBase.CoreRoutines.GetFixedLengthString(strData.Length, 4, CChar("0"), False)
        ' The header before CurLen is 72 characters: 30 for MyReqCode, 8 spaces, district 2, site
        ' 4, year 2 and 26 for LoginStr. That holds only while the padded user values stay within
        ' their widths.
        msgSend = MyReqCode & Space(8) & TELTANORDi & TELTANORDiSite & TELTANORDiYr & LoginStr & CurLen & strData
        '
        EntryPoint.__LastStreamFile = MyReqCode
        '
    End Sub

    Private Function GetData() As String

        ' 2000 is only the starting capacity. The builder grows if the data is longer.
        Dim o As New StringBuilder(2000)

        ' The receiver reads fields by position, so the order and width of each Append below is
        ' the layout. Do not reorder, resize or skip any field.
        With o

            ' Initialize Accumulators
            .Append(BooleanToHPYesNo(EntryPoint._RCA710form.RCA710.qchkInitializeAccumulators.Checked))
            ' Initialize Substitute Data
            .Append(BooleanToHPYesNo(EntryPoint._RCA710form.RCA710.qchkInitializeSubstituteData.Checked))
            ' District Code
            .Append(CoreRoutines.GetFixedLengthString(Me.qcbDistricts.Text, 2, CChar(" "), True))
            '
            .Append(UcRetSys1.GetValuesAsString())
            .Append(UcRetAC1.GetValuesAsString())
            '
            If Not isZeroDate(EntryPoint._RCA710form.RCA710.qdpFromDatePaid.DateOnScreen) Then
                .Append(getMMDDYYYYFromDate(EntryPoint._RCA710form.RCA710.qdpFromDatePaid.DateOnScreen))
            Else
                .Append(Space(8))
            End If
            ' Two spaces follow each date field.
            .Append(Space(2))
            If isZeroDate(EntryPoint._RCA710form.RCA710.qdpToDatePaid.DateOnScreen) = False Then
                .Append(getMMDDYYYYFromDate(EntryPoint._RCA710form.RCA710.qdpToDatePaid.DateOnScreen))
            Else
                .Append(Space(8))
            End If
            .Append(Space(2))
            ' With ExcludePromptAndLiterals a completed mask gives exactly 9 digits. A partly
            ' typed number is sent as 9 spaces, the same as an empty one.
            If IsNumeric(Me.mskSSN1.Text) AndAlso mskSSN1.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN1.Text), 9, CChar(" "), True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN2.Text) AndAlso mskSSN2.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN2.Text), 9, CChar(" "), True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN3.Text) AndAlso mskSSN3.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN3.Text), 9, CChar(" "), True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN4.Text) AndAlso mskSSN4.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN4.Text), 9, CChar(" "), True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(Me.mskSSN5.Text) AndAlso mskSSN5.MaskCompleted = True Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(Me.mskSSN5.Text), 9, CChar(" "), True))
            Else
                .Append(Space(9))
            End If

        End With

        Return o.ToString

    End Function

#End Region

#Region " Events "

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskSSN1.KeyPress, mskSSN2.KeyPress, mskSSN3.KeyPress, mskSSN4.KeyPress, mskSSN5.KeyPress
        ' Only the digits 0 to 9, character codes 48 to 57, are accepted. Backspace, code 8, is
        ' let through afterwards so editing still works.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA710_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.qlDiName.Text = ""

        modGlobal.LoadDistrictDropdown(qcbDistricts, True, False)

        ' Here it must be set to the first item otherwise the first item the 
        ' SelectedIndex = 1 for do not know what reason. If the list is not sorted
        ' the SelectdIndex is 0, which is correct. If The list would be sorted, 
        ' the first index (in this case SelectedIndex = 1) would be the index of the 
        ' first item in the sorted list. very strange and buggy.
        Me.qcbDistricts.SelectedIndex = 0

        Call Me.qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim districtName As String
        Dim districtCode As String

        districtCode = Trim(Me.qcbDistricts.Text)

        ' A blank district code means every district, matching "Blank for all".
        If districtCode = "" Then
            Me.qlDiName.Text = "(all districts)"
        Else

            districtName = GetDistrictName(districtCode)
            Me.qlDiName.Text = districtName
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing when no visible control carries the tag "R", so callers must check for
    ''' Nothing. Labels are skipped only when their type is exactly TELTANORLabel.
    ''' </summary>
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()

        Dim c As System.Windows.Forms.Control() = Nothing
        Dim i As Integer = 0

        For Each Ctl As System.Windows.Forms.Control In Me.grpGroupBox.Controls

            If Not Ctl.Tag Is Nothing Then
                If Not Ctl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then
                    If Ctl.Visible Then
                        If Ctl.Tag.GetType Is GetType(String) AndAlso Trim(CType(Ctl.Tag, String)) = "R" Then
                            ' The array grows by one element for each match.
                            ReDim Preserve c(i)
                            c(i) = Ctl
                            i += 1
                        End If
                    End If
                End If
            End If

        Next


        Return c

    End Function

#End Region

#Region " Control Handles "

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim txt As TELTANORTextBox
        txt = TryCast(sender, TELTANORTextBox)
        If Not txt Is Nothing Then

            txt.SelectAll()

        End If

    End Sub

#End Region

#Region " Retirement System Processing "



    ''' <summary>
    ''' This is used by the parent screen as a means of capturing the Ret Sys Codes
    ''' Information associated with this Process and stuffing them into the Record
    ''' for unloading into the T35 database
    ''' </summary>
    ''' <returns>Array of 5 fixed length arrays of 2 character base 36 numbers</returns>
    ''' <remarks>
    ''' From the OFM a RetSysCodes can be 0 to 25 values namely the bases 36 collating
    '''''' character set.
    '''''' We adopt for of these database default values
    '''''' RetSysCodes ::= RetSysCode (SP RetSysCode)(0-599999)
    '''''' RetSysCode ::= "~" OR RetSyCode5 RetSysCode4 RetSysCode3 RetSysCode2 RetSysCode1
    '''''' RetSysCode5 ::= "_" OR BCS CICS DURS JUDS JRS LEGS LGRTRS MAIS MERS MGTS MIDS MPPS
    '''''' NRS NRSC OERS OFPRS PA12 PA21 PACS PEDS PFPS PFRS PLES PMPF POLF PPFS PSES QSSS 
    '''''' RECA RINR SERS TRE1 TRE2 TRE3 TRE4 TRE5 TRE6 TRES TRFD TRMC TRRP WRBA WRBF ZZPN
    '''''' RetSysCodes4 ::= "_" OR PERS
    '''''' RetSysCodes3 ::= "_" OR PJS1 PJS2 PJSC PJSL PJSO PPE1 PPE2 PPE3 PPER PPES PPEP
    '''''' RetSysCodes2 ::= "_" OR ACTS HYBD LUMP MEMB NONM PACT SUPP TCLS TRRF
    '''''' RetSysCodes1 ::= "_" OR NRET NST1 NST2 NST3 PD 26W 26M PR
    ''' </remarks>
    Public Function GetRetSysValues() As String()

        Return UcRetSys1.GetValues(True)

    End Function

    ''' <summary>
    ''' This is used by the Inject process to load the datainto the 
    ''' user control
    ''' </summary>
    ''' <param name="values">Array of 5 fixed length arrays of 2 character base 36 numbers</param>
    ''' <remarks>
    ''' The array is joined together as a string that is stuffed into this
    ''' array without any field delimiters.
    ''' </remarks>
    Public Sub SetRetSysValues(ByVal values() As String)

        UcRetSys1.SetValues(values)

    End Sub

#End Region


#Region "AllocationCodeProcessing"

    ''' <summary>
    ''' This is used by the parent screen as a means of capturing the Allocation Codes
    ''' Information associated with this Process and stuffing them into the Record
    ''' for unloading into the T35 database
    ''' </summary>
    ''' <returns>Array of 25 fixed length arrays of 2 character base 36 numbers</returns>
    ''' <remarks>
    ''' From the OFM a AllocCodes can be 0 to 25 values namely the bases 36 collating
    ''' character set.
    ''' We adopt for of these database default values
    ''' AllocCodes ::= AllocCode (SP AllocCode)(0-599999)
    ''' AllocCode ::= "~" OR AllocCode5 AllocCode4 AllocCode3 AllocCode2 AllocCode1
    ''' AllocCode5 ::= "_" OR BCS CICS DURS JUDS JRS LEGS LGRTRS MAIS MERS MGTS MIDS MPPS
    ''' NRS NRSC OERS OFPRS PA12 PA21 PACS PEDS PFPS PFRS PLES PMPF POLF PPFS PSES QSSS 
    ''' RECA RINR SERS TRE1 TRE2 TRE3 TRE4 TRE5 TRE6 TRES TRFD TRMC TRRP WRBA WRBF ZZPN
    ''' AllocCodes4 ::= "_" OR PERS
    ''' AllocCodes3 ::= "_" OR PJS1 PJS2 PJSC PJSL PJSO PPE1 PPE2 PPE3 PPER PPES PPEP
    ''' AllocCodes2 ::= "_" OR ACTS HYBD LUMP MEMB NONM PACT SUPP TCLS TRRF
    ''' AllocCodes1 ::= "_" OR NRET NST1 NST2 NST3 PD 26W 26M PR
    ''' </remarks>
    Public Function GetRetACValues() As String()

        Return UcRetAC1.GetValues(True)

    End Function

    ''' <summary>
    ''' This is used by the Inject process to load the datainto the 
    ''' user control
    ''' </summary>
    ''' <param name="values">Array of 5 fixed length arrays of 2 character base 36 numbers</param>
    ''' <remarks>
    ''' The array is joined together as a string that is stuffed into this
    ''' array without any field delimiters.
    ''' </remarks>
    Public Sub SetRetACValues(ByVal values() As String)

        UcRetAC1.SetValues(values)

    End Sub

    ''' <summary>
    ''' UcRetAC1 asks for the current retirement system selection. It gets the same string that
    ''' GetData sends.
    ''' </summary>
    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        RetSysCodes = UcRetSys1.GetValuesAsString
    End Sub


#End Region

End Class
