' Builds a user control that gathers options for the RCA645 report and packs them into a
' fixed-width request message. On load it fills the district and sort-by drop-downs, then resets
' every input. The EntryPoint.__Usersec_RCA645 flags decide which district choices appear and
' whether the district box can be changed. The shared Send method reads the form instance
' frmReport.RCA645, calls GetData to serialize its fields in a fixed order, and puts a header in
' front of the result. The AC control gets the Ret Sys control's current selections through the
' GetRetSysCodes event.
Imports System.Text
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Public Class ucRCA645

    Dim source As String
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Friend retrieve As String = ""
    Private _LoadingDefaults As Boolean = False
    Private WithEvents _MTransCtl As New MTransCtl
    Private _OriginalDic As Dictionary(Of String, RETSYS.M_TRANS_CTL)
    Private _GettingData As Boolean = False
    ''' <summary>
    ''' Backing tables for the district and sort-by combo boxes, filled once in
    ''' LoadHardCodedDropDowns; GetData later reads the selected keys from these lists.
    ''' </summary>
    Private _dtDistrict As New System.Data.DataTable
    Private _dtSortBy As New System.Data.DataTable

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(485, 224)
        End Get
    End Property

    Private Sub ucRUT010_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The lists must be bound before ClearField runs, because ClearField sets SelectedValue on
        ' both combo boxes and a value only selects once its row exists.
        LoadHardCodedDropDowns()
        ClearField()
    End Sub

    Private Function LoadHardCodedDropDowns() As String

        Dim Row As DataRow
        Dim strDistrict As String = Nothing

        With _dtDistrict
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            ' The "000 - ALL" row is offered only when the user may report on all districts;
            ' otherwise only individual districts appear.
            If EntryPoint.__Usersec_RCA645.AllDistrictsOnly = True OrElse EntryPoint.__Usersec_RCA645.AllOrSelectedDistrict = True Then
                Row = .NewRow
                Row("Key") = "000"
                Row("Description") = "000 - ALL"
                .Rows.Add(Row)
            End If

            Dim kvp As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            For Each kvp In modGlobal._DistrictsDictionary
                If modGlobal.IsDistrictAllowed(kvp.Key) Then
                    ' District numbers are left-padded to three digits, so No "5" becomes key
                    ' "005" and description "005 - " followed by the trimmed name; the Select
                    ' check below keeps the first entry for a key and drops later ones.
                    strDistrict = DirectCast(kvp.Value, TELTANORSystem.Databases.PERPAY.DISTRICT).No.PadLeft(3, "0")
                    '/ If it has not been added already, add it.
                    If _dtDistrict.Select("Key='" & strDistrict & "'").Length = 0 Then
                        Row = .NewRow
                        Row("Key") = strDistrict
                        Row("Description") = strDistrict & " - " & DirectCast(kvp.Value, TELTANORSystem.Databases.PERPAY.DISTRICT).Name.TrimEnd
                        .Rows.Add(Row)
                    End If
                End If

            Next


        End With

        ' When no row was added (no ALL permission and no allowed district), the user's own padded
        ' district becomes the only entry, so the list is never empty.
        If _dtDistrict.Rows.Count = 0 Then
            Row = _dtDistrict.NewRow
            Row("Key") = TELTANORClass.UserDiNo.PadLeft(3, CChar("0"))
            Row("Description") = TELTANORClass.UserDiNo.PadLeft(3, CChar("0"))
            _dtDistrict.Rows.Add(Row)
        End If
        qcbDistricts.DataSource = _dtDistrict
        qcbDistricts.ValueMember = "Key"
        qcbDistricts.DisplayMember = "Description"
        ' The user's district is the default, but it is replaced by "000" whenever the ALL row
        ' exists.
        qcbDistricts.SelectedValue = TELTANORClass.UserDiNo.PadLeft(3, CChar("0"))
        If EntryPoint.__Usersec_RCA645.AllDistrictsOnly = True OrElse EntryPoint.__Usersec_RCA645.AllOrSelectedDistrict = True Then
            qcbDistricts.SelectedValue = "000"
        End If

        With _dtSortBy
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Row = .NewRow
            Row("Key") = "1"
            Row("Description") = "District/Name"
            .Rows.Add(Row)
            Row = .NewRow
            Row("Key") = "2"
            Row("Description") = "Name"
            .Rows.Add(Row)
            Row = .NewRow
            Row("Key") = "3"
            Row("Description") = "District/Ret Sys/AC/Name"
            .Rows.Add(Row)
            Row = .NewRow
            Row("Key") = "4"
            Row("Description") = "Ret Sys/AC/Name"
            .Rows.Add(Row)
        End With

        ' Keys "1" to "4" are the single sort character that GetData writes into the request.
        qcboSortBy.DataSource = _dtSortBy
        qcboSortBy.ValueMember = "Key"
        qcboSortBy.DisplayMember = "Description"
        qcboSortBy.SelectedValue = "1"

        Return ""

    End Function

    Public Shared Sub Send(ByRef msgSend As String)

        Dim strDistrictNo As String
        Dim strYear As String
        Dim strSite As String
        Dim strTransactionCode As String = "RCA645ST.!PJSCH.!PACT         "
        Dim strPassword As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim bldr As String
        Dim DataLength As String

        strDistrictNo = TELTANORClass.UserDiNo.PadLeft(2, "0")
        strYear = TELTANORClass.UserYear.PadLeft(2, "0")
        strSite = TELTANORClass.UserSite.PadLeft(4, "0")

        ' GetData runs against the form's RCA645 instance because this method is Shared and has no
        ' instance of its own.
        bldr = frmReport.RCA645.GetData()
        ' The payload length goes into a four-character field produced by
        ' CoreRoutines.GetFixedLengthString, so the receiver can tell where the variable data
        ' ends.
        DataLength = CoreRoutines.GetFixedLengthString(bldr.Length, 4, "0", False)

        ' Header order is transaction code, eight spaces, district, site, year, the fixed
        ' strPassword string, the length field, and then the payload.
        msgSend = strTransactionCode _
               & Space(8) _
               & strDistrictNo _
               & strSite _
               & strYear _
               & strPassword _
               & DataLength _
               & bldr

    End Sub

    Private Function GetData() As String
        Dim sb As New StringBuilder(4000)
        With frmReport.RCA645

            ' Fixed layout: report name (padded with spaces to 30), sort key (1), cutoff percent
            ' (3), current flag (1), district (3), then the Ret Sys and AC strings. PadRight
            ' leaves text longer than 30 characters unchanged.
            sb.Append(.qtxtReportName.Text.TrimEnd.PadRight(30))
            'NOTE Combo boxex may not contain selected value if the list has not been loaded.
            sb.Append(.qcboSortBy.SelectedValue.ToString)
            ' The cutoff is left-padded with zeros, so "5" is sent as "005" and an empty box is
            ' sent as "000".
            sb.Append(.qtbCutoffPercent.Text.PadLeft(3, "0"))
            sb.Append(IIf(.qchkCurrent.Checked = True, "Y", "N").ToString())
            sb.Append(.qcbDistricts.SelectedValue.ToString.PadLeft(3, "0"))
            sb.Append(.UcRetSys1.GetValuesAsString)
            sb.Append(.UcRetAC1.GetValuesAsString)

            ' Each of the five SSN slots takes nine characters. A value is sent only when it is
            ' numeric and its mask is fully filled; anything else, including a partly typed
            ' number, is sent as nine spaces.
            If IsNumeric(.mskSSN1.Text) AndAlso .mskSSN1.MaskCompleted = True Then
                sb.Append(CoreRoutines.GetFixedLengthString(.mskSSN1.Text, 9, " "c, True))
            Else
                sb.Append(Space(9))
            End If
            If IsNumeric(.mskSSN2.Text) AndAlso .mskSSN2.MaskCompleted = True Then
                sb.Append(CoreRoutines.GetFixedLengthString(.mskSSN2.Text, 9, " "c, True))
            Else
                sb.Append(Space(9))
            End If

            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted = True Then
                sb.Append(CoreRoutines.GetFixedLengthString(.mskSSN3.Text, 9, " "c, True))
            Else
                sb.Append(Space(9))
            End If
            If IsNumeric(.mskSSN4.Text) AndAlso .mskSSN4.MaskCompleted = True Then
                sb.Append(CoreRoutines.GetFixedLengthString(.mskSSN4.Text, 9, " "c, True))
            Else
                sb.Append(Space(9))
            End If
            If IsNumeric(.mskSSN5.Text) AndAlso .mskSSN5.MaskCompleted = True Then
                sb.Append(CoreRoutines.GetFixedLengthString(.mskSSN5.Text, 9, " "c, True))
            Else
                sb.Append(Space(9))
            End If

            ' Trailing filler that pads the record out to its full fixed length.
            sb.Append(Space(26))

        End With
        Return sb.ToString
    End Function

    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes
        ' Passes the AC control the current Ret Sys selections, in the same string form that
        ' GetData writes.
        RetSysCodes = UcRetSys1.GetValuesAsString
    End Sub

    Public Sub ClearField()

        qtxtReportName.Clear()

        ' Resets to the user's padded district. The permission checks below may replace it with
        ' "000".
        qcbDistricts.SelectedValue = TELTANORClass.UserDiNo.PadLeft(3, "0")
        qcboSortBy.SelectedValue = "1"
        qtbCutoffPercent.Clear()
        qchkCurrent.Checked = False
        UcRetAC1.ClearField()
        UcRetSys1.ClearField()

        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()

        ' Permissions, in order of precedence: AllDistrictsOnly locks the box on "000";
        ' AllOrSelectedDistrict defaults to "000" but lets the user change it; SelectedDistrict
        ' keeps the user's district and lets it be changed; otherwise the box stays locked on the
        ' user's district.
        If EntryPoint.__Usersec_RCA645.AllDistrictsOnly = True Then
            qcbDistricts.Editable = False
            qcbDistricts.Enabled = False
            qcbDistricts.SelectedValue = "000"
        Else
            If EntryPoint.__Usersec_RCA645.AllOrSelectedDistrict = True Then
                qcbDistricts.Editable = True
                qcbDistricts.SelectedValue = "000"
                qcbDistricts.Enabled = True
            Else
                If EntryPoint.__Usersec_RCA645.SelectedDistrict = True Then
                    qcbDistricts.Editable = True
                    qcbDistricts.Enabled = True
                Else
                    qcbDistricts.Editable = False
                    qcbDistricts.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
