' A user control that gathers report parameters (title, district, year, month, report mode and
' process mode) and turns them into a fixed-width request message. On load it fills the drop-downs
' from hard-coded tables filtered by the user's district and report access, resets the fields,
' then presets year and month. The preset comes either from global defaults or from
' transaction-control records fetched through MTransCtl, choosing the latest open or reopened
' month. That fetch is asynchronous: SetupPresetDate registers TransCtlDataRcvd, sets _GettingData
' and pumps messages until the handler clears the flag after filling _OriginalDic. The shared Send
' reads the instance held by frmReport through GetData, so that instance must be loaded and filled
' in before Send is called.
Imports System.Text
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRCA910


#Region "User Control Level Varibles"

    Private source As String
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Friend retrieve As String = ""
    ''' <summary>
    ''' True only while SetupPresetDate runs; its Finally block resets it even when the preset
    ''' fails.
    ''' </summary>
    Private _LoadingDefaults As Boolean = False
    Private WithEvents _MTransCtl As New MTransCtl
    ''' <summary>
    ''' Transaction-control records keyed by full year followed by the month text; rebuilt by
    ''' TransCtlDataRcvd on every fetch.
    ''' </summary>
    Private _OriginalDic As Dictionary(Of String, Databases.RETSYS.M_TRANS_CTL)
    ''' <summary>
    ''' Busy flag for the wait loop in SetupPresetDate; set before the request and cleared in the
    ''' Finally block of TransCtlDataRcvd.
    ''' </summary>
    Private _GettingData As Boolean = False
    Private _dtDistrict As New DataTable
    Private _dtReportOption As New DataTable
    Private _dtProcessOption As New DataTable

#End Region

#Region "Constructor"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Custom Properties"

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            ' Shared, so a host can size its panel without creating an instance.
            Return New System.Drawing.Size(485, 224)
        End Get
    End Property

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Order matters: ClearField selects values that exist only after the tables are bound, and
    ''' SetupPresetDate runs last so its year and month replace the cleared ones.
    ''' </summary>
    Private Sub ucRUT010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHardCodedDropDowns()
        ClearField()
        SetupPresetDate()
    End Sub
    Private Sub qtxtYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtYear.Enter
        qtxtYear.SelectAll()
    End Sub
    ''' <summary>
    ''' Any Ctrl or Alt combination passes in the first branch, along with editing, function and
    ''' navigation keys. Shift alone blocks the key, so the symbols on the number row cannot be
    ''' typed, and every other key passes only if it is a digit.
    ''' </summary>
    Private Sub qtxtYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qtxtYear.KeyDown
        If e.KeyCode = Keys.Tab OrElse _
            e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse _
            e.KeyCode = Keys.Enter OrElse e.Control OrElse e.Alt Then
            e.SuppressKeyPress = False
        ElseIf (e.KeyCode = Keys.V AndAlso e.Control) Then
            e.SuppressKeyPress = False
        ElseIf (e.KeyCode = Keys.X AndAlso e.Control) Then
            e.SuppressKeyPress = False
        ElseIf modGlobal.IsFunctionKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf modGlobal.IsNavigationKey(e.KeyCode) Then
            e.SuppressKeyPress = False
        ElseIf e.Shift = True Then
            e.SuppressKeyPress = True
        Else
            e.SuppressKeyPress = Not modGlobal.IsNumberKey(e.KeyCode)
        End If
    End Sub
    Private Sub qtxtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtYear.KeyPress
        ' Marking Enter as handled stops the character from reaching the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectedIndexChanged
        Try
            ' The month ID list is reloaded for the chosen month, so the old position is saved
            ' first and put back afterwards. A negative index, meaning nothing selected, becomes
            ' 0. Any failure leaves the combos as they are.
            Dim selectedIndex As Integer = Me.qcboMonthID.SelectedIndex
            If selectedIndex < 0 Then selectedIndex = 0
            modGlobal.LoadPERSMonthIDCombo(Me.qcboMonthID, Me.qcboMonth.SelectedIndex)
            Me.qcboMonthID.SelectedIndex = selectedIndex
        Catch ex As Exception

        End Try
    End Sub
    Private Sub qcboMonthID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonthID.SelectedIndexChanged
        ' Once a month ID is chosen, a numeric year shorter than four digits is expanded by
        ' modGlobal.getFullYear.
        If Me.qcboMonthID.SelectedIndex >= 0 Then
            If IsNumeric(Me.qtxtYear.Text) = True AndAlso _
                Me.qtxtYear.Text.Length < 4 Then
                Me.qtxtYear.Text = modGlobal.getFullYear(Me.qtxtYear.Text)
            End If

        End If
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Builds and binds the district, report-mode and process-mode tables, then loads the month
    ''' combo; the returned string is always empty.
    ''' </summary>
    Private Function LoadHardCodedDropDowns() As String

        Dim rowmoddistrict As DataRow = Nothing
        Dim dtdistrictkey As String = Nothing

        With _dtDistrict
            ' Clear removes rows but not columns, so the columns below can be added only once per
            ' instance; the method runs from Load.
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            ' Users with access to all districts get the "000 - ALL" entry first.
            If UserSecurityManager.USERSEC_RCA910.DistrictAccess = UserSecurityManager.USERSEC_RCA910.DistAccess.AllDistricts Then
                rowmoddistrict = .NewRow()
                rowmoddistrict.Item("Key") = "000"
                rowmoddistrict.Item("Description") = "000" & " - " & "ALL"
                .Rows.Add(rowmoddistrict)
            End If

            For Each ObjectofDist As KeyValuePair(Of String, IMasterfileRetriever) In modGlobal._DistrictsDictionary
                If modGlobal.IsDistrictAllowed(ObjectofDist.Key) Then

                    ' Keys are padded to three digits, e.g. "7" becomes "007". The Select check
                    ' keeps a district from appearing twice when two dictionary entries pad to the
                    ' same key.
                    dtdistrictkey = CType(ObjectofDist.Value, Databases.PERPAY.DISTRICT).No.PadLeft(3, "0"c)
                    If Me._dtDistrict.Select("Key='" & dtdistrictkey & "'").Length = 0 AndAlso modGlobal.IsDistrictAllowed(dtdistrictkey) Then
                        ' With login-district access only the user's own district is added, and
                        ' the loop stops as soon as it is found.
                        If UserSecurityManager.USERSEC_RCA910.DistrictAccess = UserSecurityManager.USERSEC_RCA910.DistAccess.LoginDistrict AndAlso dtdistrictkey = TELTANORClass.UserDiNo.PadLeft(3, "0"c) Then
                            rowmoddistrict = .NewRow()
                            rowmoddistrict.Item("Key") = dtdistrictkey
                            rowmoddistrict.Item("Description") = dtdistrictkey & " - " & CType(ObjectofDist.Value, Databases.PERPAY.DISTRICT).Name.TrimEnd
                            .Rows.Add(rowmoddistrict)
                            Exit For
                        ElseIf UserSecurityManager.USERSEC_RCA910.DistrictAccess = UserSecurityManager.USERSEC_RCA910.DistAccess.SpecifiedDistrict OrElse UserSecurityManager.USERSEC_RCA910.DistrictAccess = UserSecurityManager.USERSEC_RCA910.DistAccess.AllDistricts Then
                            rowmoddistrict = .NewRow()
                            rowmoddistrict.Item("Key") = dtdistrictkey
                            rowmoddistrict.Item("Description") = dtdistrictkey & " - " & CType(ObjectofDist.Value, Databases.PERPAY.DISTRICT).Name.TrimEnd
                            .Rows.Add(rowmoddistrict)
                        End If
                    End If
                End If
            Next
        End With

        ' If no row was added, the user's own district is used, described by its number alone, so
        ' the combo is never empty.
        If Me._dtDistrict.Rows.Count = 0 Then
            rowmoddistrict = Me._dtDistrict.NewRow()
            rowmoddistrict.Item("Key") = TELTANORClass.UserDiNo.PadLeft(3, "0"c)
            rowmoddistrict.Item("Description") = TELTANORClass.UserDiNo.PadLeft(3, "0"c)
            Me._dtDistrict.Rows.Add(rowmoddistrict)
        End If


        With qcbDistricts
            .DataSource = _dtDistrict

            .ValueMember = "Key"
            .DisplayMember = "Description"

            ' Padding to three digits makes the value match the keys built above.
            .SelectedValue = TELTANORClass.UserDiNo.PadLeft(3, "0"c)
        End With

        With _dtReportOption
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            rowmoddistrict = .NewRow()
            rowmoddistrict.Item("Key") = "1"
            rowmoddistrict.Item("Description") = "Report Only"
            .Rows.Add(rowmoddistrict)

            ' "Report & Update" is offered only when the user's report access is Update.
            If UserSecurityManager.USERSEC_RCA910.ReportMode = UserSecurityManager.USERSEC_RCA910.ReportAccess.Update Then
                rowmoddistrict = .NewRow()
                rowmoddistrict.Item("Key") = "2"
                rowmoddistrict.Item("Description") = "Report & Update"
                .Rows.Add(rowmoddistrict)
            End If
        End With

        With qcbReportMode
            .DataSource = _dtReportOption

            .ValueMember = "Key"
            .DisplayMember = "Description"

            .SelectedValue = "1"
        End With

        With _dtProcessOption
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            rowmoddistrict = .NewRow()
            rowmoddistrict.Item("Key") = "N"
            rowmoddistrict.Item("Description") = "Normal - process SC lines missing SC type"
            .Rows.Add(rowmoddistrict)

            rowmoddistrict = .NewRow()
            rowmoddistrict.Item("Key") = "Y"
            rowmoddistrict.Item("Description") = "Special - also process SC lines that have a default value for SC type"
            .Rows.Add(rowmoddistrict)
        End With

        With Me.qcbProcessMode
            .DataSource = _dtProcessOption

            .ValueMember = "Key"
            .DisplayMember = "Description"

            .SelectedValue = "1"
        End With

        modGlobal.LoadPERSMonthCombo2(Me.qcboMonth)

        Return ""
    End Function

#End Region

    Public Shared Sub Send(ByRef msgSend As String)

        ' Widths here are 2 for district, 4 for site and 2 for year; GetData pads the district to
        ' 3 inside the detail.
        Dim strDiNo As String = TELTANORClass.UserDiNo.PadLeft(2, CType("0", Char))
        Dim strUserYear As String = TELTANORClass.UserYear.PadLeft(2, CType("0", Char))
        Dim strSiteID As String = TELTANORClass.UserSite.PadLeft(4, CType("0", Char))


        Dim tmpMsgIdentifier As String = "RCA910ST.!PJSCH.!PACT         "
        Dim tmpMsgType As String = "USERNAMEPASSWORDACCOUNT1PP"

        Dim tmpMsgDetail As String = My.Forms.frmReport.RCA910.GetData()

        ' With every field at its usual width the detail is 65 characters long, and its length
        ' becomes a four-character field filled with '0'.
        Dim tmpMsgLen As String = CoreRoutines.GetFixedLengthString(tmpMsgDetail.Length(), 4, CType("0", Char), False)

        ' Layout: identifier, eight spaces, district, site, year, message type, detail length,
        ' then the detail.
        msgSend = tmpMsgIdentifier & Space(8) & _
                  strDiNo & strSiteID & strUserYear & tmpMsgType & tmpMsgLen & tmpMsgDetail

    End Sub
    ''' <summary>
    ''' Reads the controls of the frmReport instance, not those of Me, so Send works from the shared
    ''' context.
    ''' </summary>
    Private Function GetData() As String

        Dim SB As New StringBuilder(4000)

        With My.Forms.frmReport.RCA910

            '1-30 Report Title
            '31-33 District Number
            '34-35 Year
            '36-37 Month ID
            '38 Report Mode
            '39 Process Mode
            '40-65 Spaces
            SB.Append(.qtbReportTitle.Text.TrimEnd.PadRight(30, CType(" ", Char)))
            SB.Append(.qcbDistricts.SelectedValue.ToString.PadLeft(3, CType("0", Char)))
            ' Characters 3 and 4 of the year, e.g. "2024" gives "24".
            SB.Append(Mid(.qtxtYear.Text.ToString(), 3, 2))
            ' Takes the first two characters of the month ID text, so every entry in that combo
            ' must start with a two-character code.
            SB.Append(.qcboMonthID.Text.Substring(0, 2))
            ' PadRight(1) only guarantees at least one character; the fixed width holds because
            ' every key in both mode tables is a single character.
            SB.Append(.qcbReportMode.SelectedValue.ToString.Trim.PadRight(1, CType(" ", Char)))
            SB.Append(.qcbProcessMode.SelectedValue.ToString.Trim.PadRight(1, CType(" ", Char)))
            ' Fills positions 40 to 65.
            SB.Append(Space(26))
        End With


        Return SB.ToString

    End Function

    Private Sub SetupPresetDate(Optional ByVal StartFromUserEntry As Boolean = False)
        Try
            Dim month As Integer = 0 'Prestage month
            Dim year As Integer = 0 'Prestage Year
            _LoadingDefaults = True
            ' Global defaults are used only when both month and year are set; otherwise the
            ' control records are queried.
            If modGlobal._DefaultPERSMonth <> "" AndAlso _
                modGlobal._DefaultPERSYear <> "" Then
                Me.qtxtYear.Text = modGlobal._DefaultPERSYear
                modGlobal.SetPERSActualMonth(Me.qcboMonth, modGlobal._DefaultPERSMonth)
                modGlobal.SelectItemByString(Me.qcboMonthID, modGlobal._DefaultPERSMonth, 2)
                year = CInt(modGlobal._DefaultPERSYear)
                month = modGlobal.GetPERSActualMonth(modGlobal._DefaultPERSMonth)
            Else
                Dim ParmData As MTransCtl.MTransCtlSearchMultipleParms = _MTransCtl.SearchMultipleParms

                ParmData.RetirementSystem = MTransCtl.eRetirementSystem.PERS

                ' The year in the box is used only when it is four digits; otherwise the current
                ' year is searched.
                If IsNumeric(Me.qtxtYear.Text) = True AndAlso Me.qtxtYear.Text.Length = 4 Then
                    ParmData.Year = Me.qtxtYear.Text
                Else
                    ParmData.Year = Date.Today.Year.ToString
                End If


                ' Month and status are blank, and every date bound is set to the default Date
                ' value.
                ParmData.Month = ""

                ParmData.Status = ""

                ParmData.DateOpenStartValue = CDate(Nothing)
                ParmData.DateOpenEndValue = CDate(Nothing)
                ParmData.DateClosedStartValue = CDate(Nothing)
                ParmData.DateClosedEndValue = CDate(Nothing)
                ParmData.DateReopenedStartValue = CDate(Nothing)
                ParmData.DateReopenedEndValue = CDate(Nothing)

                _MTransCtl.SearchMultipleParms = ParmData

                ' The handler is attached and the flag set before the request, so a completion
                ' raised during GetMultipleRecords is still seen and ends the loop.
                AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
                _GettingData = True
                _MTransCtl.GetMultipleRecords(EntryPoint._MySocketProxy)

                'wait for the mtransctl to get data
                While _GettingData
                    ' Pumps window messages so the response can arrive while this method waits;
                    ' the loop ends only when TransCtlDataRcvd clears _GettingData.
                    Application.DoEvents()

                End While
                If _OriginalDic.Count > 0 Then
                    Dim PrestageMonths As Integer = 0 'Prestage month
                    Dim PrestageActualMonth As Integer = 0
                    For Each se As KeyValuePair(Of String, Databases.RETSYS.M_TRANS_CTL) In _OriginalDic
                        ' Only open ("O") or reopened ("R") records count. The first one seeds the
                        ' choice, and a later one replaces it only if both its actual month and
                        ' its raw month are higher. For example, raw months 03 then 05 whose
                        ' actual months rise as well leave 05 chosen.
                        If se.Value.MtcStatus = "O" OrElse se.Value.MtcStatus = "R" Then
                            If PrestageActualMonth = 0 Then
                                PrestageActualMonth = modGlobal.GetPERSActualMonth(se.Value.MtcRepMonth.ToString.PadLeft(2, CType("0", Char)))
                                PrestageMonths = CInt(se.Value.MtcRepMonth)
                            ElseIf modGlobal.GetPERSActualMonth(se.Value.MtcRepMonth.ToString.PadLeft(2, CType("0", Char))) >= PrestageActualMonth AndAlso CInt(se.Value.MtcRepMonth) > PrestageMonths Then
                                PrestageActualMonth = modGlobal.GetPERSActualMonth(se.Value.MtcRepMonth.ToString.PadLeft(2, CType("0", Char)))
                                PrestageMonths = CInt(se.Value.MtcRepMonth)
                            End If
                        End If
                    Next
                    ' The year comes from the search parameter, not from the record chosen.
                    year = CInt(ParmData.Year)
                    month = PrestageActualMonth
                    Me.qtxtYear.Text = year.ToString
                    modGlobal.SetPERSActualMonth(Me.qcboMonth, PrestageActualMonth.ToString.PadLeft(2, CType("0", Char)))
                    modGlobal.SelectItemByString(Me.qcboMonthID, PrestageMonths.ToString.PadLeft(2, CType("0", Char)), 2)
                Else
                    ' With no records, the year comes from the box if it is four digits, else from
                    ' the user's year, and the month falls back to 1.
                    If IsNumeric(Me.qtxtYear.Text) = True AndAlso Me.qtxtYear.Text.Length = 4 Then
                        year = CInt(Me.qtxtYear.Text)
                    Else
                        year = CInt(modGlobal.getFullYear(TELTANORClass.UserYear))
                        Me.qtxtYear.Text = year.ToString
                    End If
                    month = 1
                    Me.qtxtYear.Text = year.ToString
                    modGlobal.SetPERSActualMonth(Me.qcboMonth, month.ToString.PadLeft(2, CType("0", Char)))
                    modGlobal.SelectItemByString(Me.qcboMonthID, month.ToString.PadLeft(2, CType("0", Char)), 2)
                End If
            End If

        Catch ex As Exception

        Finally
            _LoadingDefaults = False
        End Try

    End Sub
    Private Sub TransCtlDataRcvd()
        Try
            Dim CtlData() As Databases.RETSYS.M_TRANS_CTL = Nothing

            ' A new dictionary is created before anything can fail, so the wait loop in
            ' SetupPresetDate finds an empty dictionary rather than Nothing when no data comes
            ' back.
            _OriginalDic = New Dictionary(Of String, Databases.RETSYS.M_TRANS_CTL)
            ' Detached at once, so each fetch is handled only once.
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

            Try
                CtlData = _MTransCtl.Requested_MTransCtlMultipleData
            Catch ex As Exception
                'swallow it
            End Try

            ' Exiting here still runs the Finally block, which releases the wait loop.
            If CtlData Is Nothing OrElse CtlData.Length = 0 Then
                Exit Sub
            End If

            For Each MTC As Databases.RETSYS.M_TRANS_CTL In CtlData
                ' Records with a blank year or month are skipped. The key is the full year joined
                ' to the month text, and only the first record for each key is kept.
                If MTC.MtcRepYear.Trim <> "" AndAlso MTC.MtcRepMonth.Trim <> "" Then
                    Dim FullYear As String = modGlobal.getFullYear(MTC.MtcRepYear)
                    Dim strMonth As String = MTC.MtcRepMonth
                    Dim DicKey As String = FullYear & strMonth
                    If Not _OriginalDic.ContainsKey(DicKey) Then
                        _OriginalDic.Add(DicKey, MTC)
                    End If
                End If
            Next
        Catch ex As Exception

        Finally
            ' Always cleared, even after an exception, so SetupPresetDate never waits forever on
            ' this handler.
            _GettingData = False
        End Try

    End Sub

    ''' <summary>
    ''' Resets the inputs to their starting values; the selected values must match the keys in the
    ''' bound tables. The year is left empty, so a later SetupPresetDate falls back to defaults or
    ''' to the record search.
    ''' </summary>
    Public Sub ClearField()


        Me.qtbReportTitle.Clear()
        Me.qcbDistricts.SelectedValue = TELTANORClass.UserDiNo.PadLeft(3, CType("0", Char))
        Me.qtxtYear.Clear()
        Me.qcboMonth.SelectedIndex = 0
        Me.qcboMonthID.SelectedIndex = 0
        Me.qcbReportMode.SelectedValue = "1"
        Me.qcbProcessMode.SelectedValue = "N"


    End Sub
End Class
