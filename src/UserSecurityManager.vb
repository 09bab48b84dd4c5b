Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' The user's security records (USERSEC), read from the server once at sign-in into
''' EntryPoint._SecuritySettings (record name -> record text), and the typed views of those records
''' that the screens read. Flags are one character at a fixed 1-based position; a missing record or
''' flag grants nothing.
''' </summary>
Public Module UserSecurityManager

#Region "Member Variables"
    ''' <summary>
    ''' A USERSEC reply record is user10 + record name12 + record text.
    ''' </summary>
    Private Const USER_LEN As Integer = 10
    Private Const NAME_LEN As Integer = 12
    Private _UserKey As String
    Private _IsLoadingUserSec As Boolean
#End Region

#Region "Loading"
    ''' <summary>
    ''' Replaces _SecuritySettings with the user's USERSEC records (HRE.HRPPMN 12.30; message user10).
    ''' </summary>
    Public Sub LoadSecuritySettings(ByRef SearchSocket As TELTANORSocketProxy, ByVal userName As String)
        _SecuritySettings.Clear()
        _UserKey = Left(userName & Space(USER_LEN), USER_LEN)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSecuritySettings
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleUserSecTimeout
        _IsLoadingUserSec = True

        Dim ti As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchSocket.SendCommand(ti, New ServerCommandInfo(ti, "12", "30", "00", "N", _UserKey))
        Do While _IsLoadingUserSec
            Application.DoEvents()
        Loop
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleUserSecTimeout
    End Sub

    Private Sub ProcessSecuritySettings(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd <> "12" OrElse MH.strOption <> "30" Then Return
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSecuritySettings
        If MH.strStatus = "03" Then
            For Each rec As String In _SCB.Records
                ' Only this user's records; the key is matched whole, not as a prefix.
                If rec Is Nothing OrElse Mid(rec, 1, USER_LEN) <> _UserKey Then Continue For
                _SecuritySettings(Trim(Mid(rec, USER_LEN + 1, NAME_LEN))) = Mid(rec, USER_LEN + NAME_LEN + 1).TrimEnd
            Next
        End If
        _IsLoadingUserSec = False
    End Sub

    Private Sub HandleUserSecTimeout(ByVal sender As Object)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSecuritySettings
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleUserSecTimeout
        _IsLoadingUserSec = False
    End Sub

    ''' <summary>
    ''' The record's text, or "" when the user has no such record.
    ''' </summary>
    Friend Function GetUserSecRecord(ByVal recordName As String) As String
        Dim rec As String = Nothing
        If _SecuritySettings.TryGetValue(recordName, rec) Then Return rec
        Return ""
    End Function

    ''' <summary>
    ''' The flag character at pos (1-based), "" past the end of the record.
    ''' </summary>
    Private Function GetFlag(ByVal recordName As String, ByVal pos As Integer) As String
        Return UCase(Mid(GetUserSecRecord(recordName), pos, 1))
    End Function

    ''' <summary>
    ''' 1-based place of the flag at pos in codes; 0 for a blank, missing or unknown flag.
    ''' </summary>
    Private Function GetFlagIndex(ByVal recordName As String, ByVal pos As Integer, ByVal codes As String) As Integer
        Dim flag As String = GetFlag(recordName, pos)
        If Trim(flag) = "" Then Return 0
        Return InStr(codes, flag)
    End Function
#End Region

#Region "Employee IDs (EID)"
    Public Enum EIDAccess
        NoView = 0
        ChangeOnly = 1
        AssignOnly = 2
        AssignAndChange = 3
    End Enum

    ''' <summary>
    ''' One employee-ID definition: ID4, max length2, owning district3 (0 = all), description20,
    ''' editable flag1 (30 characters).
    ''' </summary>
    Public Class USERSEC_EIDEF_REC
        Public Shared ReadOnly SIZE As Integer = 30
        Public ID As String
        Public MaxIDLen As Integer
        Public OwningDistrict As String
        Public Desc As String
        Public Editable As Boolean

        Public Sub New(ByVal str As String)
            str = Left(str & Space(SIZE), SIZE)
            ID = str.Substring(0, 4)
            ' I1-I9 are kept in lower case, as GlobalServerCalls.USERSEC_EIDEF_REC keeps them.
            If Array.IndexOf(New String() {"I1", "I2", "I3", "I4", "I5", "I6", "I8", "I9"}, Trim(ID)) >= 0 Then ID = ID.ToLower
            Integer.TryParse(str.Substring(4, 2), MaxIDLen)
            OwningDistrict = str.Substring(6, 3)
            Desc = str.Substring(9, 20)
            Editable = HPYesNoToBoolean(str.Substring(29, 1))
        End Sub

        Public Function IsValidForDistrict(ByVal dist As String) As Boolean
            Dim owningDist As Integer = 0
            Dim distInt As Integer = 0
            Integer.TryParse(OwningDistrict, owningDist)
            If owningDist = 0 Then Return True
            Integer.TryParse(dist, distInt)
            Return owningDist = distInt
        End Function
    End Class

    ''' <summary>
    ''' The definitions of records EIDDEF00 to EIDDEF99, two to a record, up to the first blank one.
    ''' </summary>
    Public Class USERSEC_EIDEFXX
        Public Shared ReadOnly Property Count() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Nothing when there are no definitions.
        ''' </summary>
        Public Shared ReadOnly Property ItemsArray() As USERSEC_EIDEF_REC()
            Get
                If Count <= 0 Then Return Nothing
                Return Items.Values.ToArray
            End Get
        End Property

        Private Shared Function Items() As Dictionary(Of String, USERSEC_EIDEF_REC)
            Dim dic As New Dictionary(Of String, USERSEC_EIDEF_REC)
            For i As Integer = 0 To 99
                Dim s As String = Left(GetUserSecRecord("EIDDEF" & Format(i, "00")) & Space(60), 60)
                If String.IsNullOrEmpty(Trim(s)) Then Exit For
                For Each row As USERSEC_EIDEF_REC In {New USERSEC_EIDEF_REC(s.Substring(0, 30)), New USERSEC_EIDEF_REC(s.Substring(30, 30))}
                    If Not String.IsNullOrEmpty(Trim(row.ID)) AndAlso Not dic.ContainsKey(row.ID) Then dic.Add(row.ID, row)
                Next
            Next
            Return dic
        End Function
    End Class

    ''' <summary>
    ''' The user's access to one employee ID: entry ID4 + access1 (N none, C change, A assign,
    ''' B assign and change).
    ''' </summary>
    Public Class USERSEC_EIDACCESS_SPEC
        Public ID As String
        Public Access As EIDAccess

        Public Sub New(ByVal entry As String)
            ID = Mid(entry, 1, 4)
            Select Case UCase(Mid(entry, 5, 1))
                Case "C" : Access = EIDAccess.ChangeOnly
                Case "A" : Access = EIDAccess.AssignOnly
                Case "B" : Access = EIDAccess.AssignAndChange
                Case Else : Access = EIDAccess.NoView
            End Select
        End Sub
    End Class

    ''' <summary>
    ''' Record EIDCTL: one 5-character USERSEC_EIDACCESS_SPEC entry after another.
    ''' </summary>
    Public Class USERSEC_EIDCTL
        ''' <summary>
        ''' The access entry of the ID, or Nothing (no access) when the record has none.
        ''' </summary>
        Public Shared ReadOnly Property Item(ByVal id As String) As USERSEC_EIDACCESS_SPEC
            Get
                Dim rec As String = GetUserSecRecord("EIDCTL")
                For pos As Integer = 1 To rec.Length Step 5
                    If String.Compare(Trim(Mid(rec, pos, 4)), Trim(id), True) = 0 Then Return New USERSEC_EIDACCESS_SPEC(Mid(rec, pos, 5))
                Next
                Return Nothing
            End Get
        End Property
    End Class
#End Region

#Region "Screen Security"
    ''' <summary>
    ''' Type of the settings field SettingsGUIPAF_DI (modGlobal); no member is read.
    ''' </summary>
    Public Class USERSEC_GUIPAF_DI
    End Class

    ''' <summary>
    ''' Record HRGENDER: the gender codes the district uses, one character each ("MFNXBG").
    ''' </summary>
    Public Class USERSEC_HRGENDER
        Public Shared ReadOnly Property ValidEntries() As List(Of String)
            Get
                Dim entries As New List(Of String)
                For Each c As Char In GetUserSecRecord("HRGENDER")
                    If c <> " "c AndAlso Not entries.Contains(c) Then entries.Add(c)
                Next
                Return entries
            End Get
        End Property

        ''' <summary>
        ''' ValidEntries as rows of Value and Description (GetGenderDescription).
        ''' </summary>
        Public Shared ReadOnly Property ValidEntriesDatatable() As DataTable
            Get
                Dim dt As New DataTable("HRGENDER")
                dt.Columns.Add("Value", GetType(String))
                dt.Columns.Add("Description", GetType(String))
                For Each s As String In ValidEntries
                    dt.Rows.Add(s, GetGenderDescription(s))
                Next
                Return dt
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Record DSTRECVH, byte 1 "Y": STRS records keep rates to 4 decimals on an MPE server.
    ''' </summary>
    Public Class USERSEC_DSTRECVH
        Public Shared ReadOnly Property Enabled() As Boolean
            Get
                Return GetFlag("DSTRECVH", 1) = "Y"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Record DPTRECVH, byte 1 "Y": PERS appointment records are used on an MPE server.
    ''' </summary>
    Public Class USERSEC_DPTRECVH
        Public Shared ReadOnly Property Enabled() As Boolean
            Get
                Return GetFlag("DPTRECVH", 1) = "Y"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Record RCAPERS, "Y" flags: 1 screen updateable, 2 retirement master updateable, 3 myCalPERS
    ''' retirement master updateable, 4 multi-district, 5 PERS ID updateable.
    ''' </summary>
    Public Class USERSEC_RCAPERS
        Public Shared ReadOnly Property ScreenUpdateable() As Boolean
            Get
                Return GetFlag("RCAPERS", 1) = "Y"
            End Get
        End Property

        Public Shared ReadOnly Property RetMasterUpdateable() As Boolean
            Get
                Return GetFlag("RCAPERS", 2) = "Y"
            End Get
        End Property

        Public Shared ReadOnly Property MyCalPERSRetMasterUpdateable() As Boolean
            Get
                Return GetFlag("RCAPERS", 3) = "Y"
            End Get
        End Property

        Public Shared ReadOnly Property MutliDistrict() As Boolean
            Get
                Return GetFlag("RCAPERS", 4) = "Y"
            End Get
        End Property

        Public Shared ReadOnly Property PERSIDUpdateable() As Boolean
            Get
                Return GetFlag("RCAPERS", 5) = "Y"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Record RCA2DE, byte 1: district access of the delete screen (A all, S specified, L login
    ''' district, else none).
    ''' </summary>
    Public Class USERSEC_RCA2DE
        Public Enum DistAccess
            None = 0
            AllDistricts = 1
            SpecifiedDistrict = 2
            LoginDistrict = 3
        End Enum

        Public Shared ReadOnly Property DistrictAccess() As DistAccess
            Get
                Return CType(GetFlagIndex("RCA2DE", 1, "ASL"), DistAccess)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Record RCA910: byte 1 district access as RCA2DE, byte 2 "U" report and update.
    ''' </summary>
    Public Class USERSEC_RCA910
        Public Enum DistAccess
            None = 0
            AllDistricts = 1
            SpecifiedDistrict = 2
            LoginDistrict = 3
        End Enum

        Public Enum ReportAccess
            ReportOnly = 0
            Update = 1
        End Enum

        Public Shared ReadOnly Property DistrictAccess() As DistAccess
            Get
                Return CType(GetFlagIndex("RCA910", 1, "ASL"), DistAccess)
            End Get
        End Property

        Public Shared ReadOnly Property ReportMode() As ReportAccess
            Get
                Return If(GetFlag("RCA910", 2) = "U", ReportAccess.Update, ReportAccess.ReportOnly)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The access a user security flag grants to data.
    ''' </summary>
    Public Class UserSec
        Public Enum DataAccess
            None = 0
            Full = 1
        End Enum
    End Class

    ''' <summary>
    ''' Record RTSMAF, byte 1 "Y": the report may be run for any district; else only the login district.
    ''' </summary>
    Public Class USERSEC_RTSMAF
        Public Shared ReadOnly Property DistrictAccess() As UserSec.DataAccess
            Get
                Return CType(GetFlagIndex("RTSMAF", 1, "Y"), UserSec.DataAccess)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Record PRSTRS: entry rule of four STRS detail fields (R required, D disallowed, else
    ''' allowed): 1 time base, 2 service type, 3 expected pay, 4 earnings type.
    ''' </summary>
    Public Class USERSEC_PRSTRS
        Public Enum FieldAccess
            Allowed = 0
            Required = 1
            Disallowed = 2
        End Enum

        Public Shared ReadOnly Property TimeBaseAccess() As FieldAccess
            Get
                Return GetFieldAccess(1)
            End Get
        End Property

        Public Shared ReadOnly Property ServiceTypeAccess() As FieldAccess
            Get
                Return GetFieldAccess(2)
            End Get
        End Property

        Public Shared ReadOnly Property ExpectedPayAccess() As FieldAccess
            Get
                Return GetFieldAccess(3)
            End Get
        End Property

        Public Shared ReadOnly Property EarningsTypeAccess() As FieldAccess
            Get
                Return GetFieldAccess(4)
            End Get
        End Property

        Private Shared Function GetFieldAccess(ByVal pos As Integer) As FieldAccess
            Return CType(GetFlagIndex("PRSTRS", pos, "RD"), FieldAccess)
        End Function
    End Class
#End Region

End Module
