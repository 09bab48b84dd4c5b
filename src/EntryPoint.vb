Imports System.IO
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' The start of the program: reads the settings, makes the two server links and their callbacks,
''' loads the start-up data the forms read and runs the main window.
''' </summary>
Partial Public Module EntryPoint

#Region "Server links"
    Public _HRServer As StandIn.HRServer
    Public _MySocketProxy As TELTANORSocketProxy
    Public _SCB As MySocketCallBack
    Public _SocketProxyJobMenu As TELTANORSocketProxy
    Public _SCBJobMenu As MySocketCallBack
#End Region

#Region "Session"
    Public _mainForm As frmMain
    ''' <summary>User security records by name (GUIEMPID, GETEMX, CHGDIS ...), from the server.</summary>
    Public _SecuritySettings As New Dictionary(Of String, String)
    ''' <summary>Security flag of each tree node by MasterFileID: "W" change, "R" view, "N" hidden.</summary>
    Public _LinkSecurity As New Dictionary(Of String, String)
    ''' <summary>The stand-in server's data folder; a setting, which a test may change before Start.</summary>
    Public _ServerDataFolder As String = TELTANORClass.Setting("ServerDataFolder", "ServerData")
    Private _IsSearching As Boolean
    Private _MasterRecords As String()
    Public _PERSData As New PERSTrans
    Public __Usersec_CAPDLXML As New USERSEC_CAPDLXML
    Public _MTransCtl As MTransCtl
    Public _RCA610form As frmEmployeeCommentList_RCA610
    Public _RCA620form As frmEmployeeControlList_RCA620
    Public _RCA630form As frmRCA630
    Public _RCA640form As frmRCA640
    Public _RCA650form As frmRCA650
    Public _RCA660form As frmRCA660
    Public _RCA670form As frmRCA670
    Public _RCA680form As frmRCA680
    Public _RCA681form As frmRCA681
    Public _RCA710form As frmRCA710
    Public _RCA720form As frmRCA720
    Public _RCA730form As frmRCA730
    Public _RCA740form As frmRCA740
    Public _RCA810form As frmRCA810
    Public _RCA820form As frmRCA820
    Public _RCA825form As frmRCA825
    Public _RCA900form As frmRCA900
    Public __Usersec_RCA640 As New USERSEC_RCADISTRICT("RCA640")
    Public __Usersec_RCA645 As New USERSEC_RCADISTRICT("RCA645")
    Public __Usersec_RCA650 As New USERSEC_RCADISTRICT("RCA650")
    Public __Usersec_RCA660 As New USERSEC_RCADISTRICT("RCA660")
    Public __Usersec_RCA670 As New USERSEC_RCADISTRICT("RCA670")
    Public _LoadSTRSorPERS As New LoadSTRSorPERS
    Public _PrelistFinalSTRSorPERS As New PrelistFinalSTRSorPERS
    Public _STRSData As New STRSTrans
    Friend _STRSDataForm As FrmSTRSData
    Public _PERSDataForm As Object
#End Region

#Region "Job history"
    Public __LastJobNumber As String = ""
    Public __LastJobTime As Date
    Public __LastLinkNodeText As String = ""
    Public __LastStreamFile As String = ""
    Public booServerResponse As Boolean
    Public _JobHistory As New List(Of JobHistoryEntry)

    Public Class JobHistoryEntry
        Public Property JobNumber As String
        Public Property Screen As String
        Public Property StreamFile As String
        Public Property SubmitTime As Date
    End Class

    ''' <summary>The job-script viewer (the default instance of frmJobScript).</summary>
    Public ReadOnly Property JobScriptForm() As frmJobScript
        Get
            Return My.Forms.frmJobScript
        End Get
    End Property

    Public Sub AddToJobHistory(ByVal jobNumber As String, ByVal linkText As String, ByVal streamFile As String, ByVal submitTime As Date)
        _JobHistory.Add(New JobHistoryEntry With {.JobNumber = jobNumber, .Screen = linkText, .StreamFile = streamFile, .SubmitTime = submitTime})
    End Sub

    ''' <summary>After a submit: the job the server's reply numbered goes into the job history once.</summary>
    Public Sub CheckJobComplete()
        If booServerResponse AndAlso __LastJobNumber <> "" AndAlso Not _JobHistory.Any(Function(j) j.JobNumber = __LastJobNumber) Then
            AddToJobHistory(__LastJobNumber, __LastLinkNodeText, __LastStreamFile, __LastJobTime)
        End If
        booServerResponse = False
    End Sub

    ''' <summary>The Recent Jobs menu item is enabled once a job was submitted.</summary>
    Public Sub SetJobHistoryMenuState(ByVal menu As ToolStripMenuItem)
        menu.Enabled = _JobHistory.Count > 0
    End Sub
#End Region

    Public Sub Main()
        Application.EnableVisualStyles()
        Start()
        Application.Run(_mainForm)
    End Sub

    ''' <summary>Makes the server links, loads the start-up data and the main window.</summary>
    Public Sub Start()
        Dim seed As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServerSeed")
        _HRServer = New StandIn.HRServer(Path.GetFullPath(_ServerDataFolder), seed, TELTANORClass.Setting("ServerDataType", "QDBI"))
        _SCB = New MySocketCallBack
        _MySocketProxy = New QSSSystem.QSSNetBase.QSSSocketProxy(_SCB, _HRServer, New ServerTaskInfo("HRE", "HRPPMN", "GENERAL"))
        _SCBJobMenu = New MySocketCallBack
        _SocketProxyJobMenu = New QSSSystem.QSSNetBase.QSSSocketProxy(_SCBJobMenu, _HRServer, New ServerTaskInfo("HRE", "HRJOBS", "GENERAL"))
        AddHandler _MySocketProxy.CommandSending, AddressOf LogServerCall
        AddHandler _SocketProxyJobMenu.CommandSending, AddressOf LogServerCall
        _MTransCtl = New MTransCtl
        GlobalAPICalls.InitializeRestClientBaseUrl()
        Directory.CreateDirectory(Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "Data"))

        LoadLinkSecurity()
        LoadStartupData()
        LoadSettings()
        _mainForm = New frmMain
    End Sub

#Region "Settings"
    ''' <summary>
    ''' The Settings* fields of modGlobal (form places and sizes, column widths, options) are kept in
    ''' the user's settings store, section GENERAL: read at the start, written when the program ends.
    ''' A String() field (column widths, folders) is kept as one value, its items joined by "|".
    ''' </summary>
    Private Function SettingsFields() As IEnumerable(Of System.Reflection.FieldInfo)
        Return GetType(modGlobal).GetFields(System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic).
            Where(Function(f) f.Name.StartsWith("Settings") AndAlso (f.FieldType Is GetType(String) OrElse f.FieldType Is GetType(String()) OrElse f.FieldType Is GetType(Boolean) OrElse f.FieldType Is GetType(Integer)))
    End Function

    Private Sub LoadSettings()
        For Each f As System.Reflection.FieldInfo In SettingsFields()
            Dim v As String = QSSXDSProxy.SettingValue("GENERAL", f.Name, Nothing)
            If v IsNot Nothing Then f.SetValue(Nothing, If(f.FieldType Is GetType(String()), v.Split("|"c), Convert.ChangeType(v, f.FieldType)))
        Next
    End Sub

    Public Sub SaveSettings()
        For Each f As System.Reflection.FieldInfo In SettingsFields()
            Dim v As Object = f.GetValue(Nothing)
            If v IsNot Nothing Then QSSXDSProxy.AddSettingsUpdate("GENERAL", f.Name, If(TypeOf v Is String(), String.Join("|", CType(v, String())), CStr(v)), f.Name, False)
        Next
    End Sub
#End Region

#Region "Start-up data"
    ''' <summary>
    ''' The data the forms read from the start: the user's security records, the software date and
    ''' the master-file dictionaries, each from the server.
    ''' </summary>
    Private Sub LoadStartupData()
        UserSecurityManager.LoadSecuritySettings(_MySocketProxy, TELTANORClass.UserName)
        TELTANORClass.UserSecurity = _SecuritySettings
        _SoftwareDate = GlobalServerCalls.GetSoftwareDate(_MySocketProxy, TELTANORClass.UserYear)
        LoadMasterDictionary(_DistrictsDictionary, "DISTRICT", 2, Function(s) New DISTRICT(Nothing).FromString(s))
        LoadDistrictRecords()
        LoadMasterDictionary(_RetirementSystemDictionary, "M_RET_SYSTEM", 2, Function(s) New M_RET_SYSTEM(Nothing).FromString(s))
        LoadMasterDictionary(_PayCodesDictionary, "M_PAY_CODE", 2, Function(s) New M_PAY_CODE(Nothing).FromString(s))
        LoadMasterDictionary(_PayTypeDictionary, "M_PAY_TYPE", 4, Function(s) New M_PAY_TYPE(Nothing).FromString(s))
        LoadMasterDictionary(_BonusCodeDictionary, "M_PC_BONUS_CODE", 10, Function(s) New M_PC_BONUS_CODE(Nothing).FromString(s))
    End Sub

    ''' <summary>The district list of DistrictRecords (No, DataObject, Access "Y" where CHGDIS allows the district).</summary>
    Private Sub LoadDistrictRecords()
        Dim t As New DataTable("DistrictsDataSet")
        t.Columns.Add("No", GetType(String))
        t.Columns.Add("DataObject", GetType(Object))
        t.Columns.Add("Access", GetType(String))
        For Each d As DISTRICT In _DistrictsDictionary.Values
            t.Rows.Add(d.No, d, If(IsDistrictAllowed(d.No), "Y", "N"))
        Next
        DistrictRecords.DistrictDataSet = t
    End Sub

    ''' <summary>
    ''' Fills a master-file dictionary with every record of a server table (HRMFMNT 12.40: table
    ''' name 20), keyed by the record's first keyLength characters, trimmed.
    ''' </summary>
    Private Sub LoadMasterDictionary(ByRef dictionary As Dictionary(Of String, IMasterfileRetriever), ByVal table As String, ByVal keyLength As Integer, ByVal parse As Func(Of String, IMasterfileRetriever))
        If dictionary Is Nothing Then dictionary = New Dictionary(Of String, IMasterfileRetriever)
        dictionary.Clear()
        _MasterRecords = Nothing
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMasterRecords
        _IsSearching = True
        Dim task As New ServerTaskInfo("HRE", "HRMFMNT", "GENERAL")
        SendCommand("EntryPoint", _MySocketProxy, task, New ServerCommandInfo(task, "12", "40", "00", "N", table.PadRight(20)))
        Do While _IsSearching
            Application.DoEvents()
        Loop
        If _MasterRecords Is Nothing Then Return
        For Each rec As String In _MasterRecords
            If rec IsNot Nothing Then dictionary(Trim(Left(rec, keyLength))) = parse(rec)
        Next
    End Sub

    Private Sub ProcessMasterRecords(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessMasterRecords
        If MH.strStatus = "03" Then _MasterRecords = _SCB.Records
        _IsSearching = False
    End Sub

    ''' <summary>Reads the user's tree-node security (HRMENU 01.01: user10 -> rows user10 mfid10 flag1).</summary>
    Private Sub LoadLinkSecurity()
        _LinkSecurity.Clear()
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkSecurity
        _IsSearching = True
        Dim task As New ServerTaskInfo("HRE", "HRMENU", "GENERAL")
        _MySocketProxy.SendCommand(task, New ServerCommandInfo(task, "01", "01", "00", "N", TELTANORClass.UserName.PadRight(10)))
        Do While _IsSearching
            Application.DoEvents()
        Loop
    End Sub

    Private Sub ProcessLinkSecurity(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkSecurity
        If MH.strStatus = "03" Then
            For Each rec As String In _SCB.Records
                _LinkSecurity(Mid(rec, 11, 10).Trim) = Mid(rec, 21, 1)
            Next
        End If
        _IsSearching = False
    End Sub
#End Region

End Module
