' Holds the application-wide state that the forms share, as fields of one module rather than as
' instances passed between them. Because these are module members, every form in the assembly
' reads and writes the same single copy, so a value set by one form is what the next reader sees.
' Most entries are persisted user settings kept as text, with a few flags, dates, lookup tables
' and private logging writers. Nothing here is initialised beyond language defaults, so each field
' keeps its default until some caller assigns it.
Imports System.Data.SqlClient
Imports System.IO
Imports TELTANOR.Data
Imports QSSNETBase
Imports QSSNETShared
Imports TELTANORNetDatabases
Imports TELTANORSystem.Databases
Imports TELTANORNetRestClients

Partial Module modGlobal
	''' <summary>
	''' The message is split across two lines with ControlChars.NewLine, and its question is worded
	''' so that a Yes answer means staying on the form to save the changes.
	''' </summary>
	Public Const __C_SAVE_CHANGES_MSG As String = "This data has been changed." & ControlChars.NewLine & "Do you wish to stay here so you can save your changes?"
    ''' <summary>
    ''' Starts as False and stays False until code sets it, so any check of it before assignment
    ''' sees the not-busy state.
    ''' </summary>
    Friend __XDSBusy As Boolean
#Region "GO Code Dic. for PE objects"
    Friend __GlobalSecurityFlag As String
    Friend __MPE As Boolean
#End Region
    ''' <summary>
    ''' Being a module field, this holds one mode for the whole application, not a separate mode per
    ''' form.
    ''' </summary>
    Friend _SalScheduleMode As PlacementMode
    '********Global CoreHRAPI variables - to be shared among the forms...
    Friend _SoftwareDate As Date
    Friend _SoftwareFYBeginDate As Date
    Friend _SoftwareFYEndDate As Date
    ''' <summary>
    ''' Shared by all forms, so a change made through one form shows in every other form that reads
    ''' it.
    ''' </summary>
    Friend __GlobalRetirementStateInfo As GlobalServerCalls.RetirementStateInfo
    '******This is code from the ELE form into modGlobal
    Friend Const MAX_EMPLOYEES As Integer = 5
    ''' <summary>
    ''' Stays Nothing until a dictionary is assigned, so a lookup before that raises
    ''' NullReferenceException. Once created, its entries are kept sorted by their String keys.
    ''' </summary>
    Friend _RCAPseudocodeDic As SortedDictionary(Of String, RETSYS.M_RCA_PSEUDOCODE)
    ''' <summary>
    ''' Each Settings field below holds one stored user preference. Most are Strings, even the
    ''' widths, counts and positions, so callers must parse them and must cope with Nothing or empty
    ''' text when no value has been saved.
    ''' </summary>
    Friend ClearSettingsOnExit As Boolean
    Friend SettingsMainFormTreeHotKeys As String
    Friend SettingsELETreeWidth As String
    Friend SettingsMultiselect As Boolean
    Friend SettingsExpandedNodes As String
    Friend SettingsSelectedNodes As String
    Friend SettingsShowFavourites As Boolean
    Friend SettingsFavouriteNodes As String
    Friend SettingsMacroNodes As String
    Friend SettingsMacroMembers As String
    Friend SettingsMaxEmployeesLimit As String
    Friend SettingsMaxEmployees As String
    Friend SettingsHatchColors As String
    Friend SettingsHatch16Colors As String
    Friend SettingsHatchForeColors As String
    Friend SettingsHatch16ForeColors As String
    Friend SettingsSearchGridAlternatingColor As String
    Friend SettingsGridHighlightBackColor As String
    Friend SettingsGridHighlightForeColor As String
    Friend SettingsPYHDATEStartDate As String
    Friend SettingsPYHDATEEndDate As String
    Friend SettingsEmployeeColorMode As String
    ''' <summary>
    ''' Ten numbered name and value pairs, where each Name goes with the Value of the same number.
    ''' The X-suffixed set that follows is a second, separate group of ten pairs.
    ''' </summary>
    Friend SettingsAdvancedSearch1Name As String
    Friend SettingsAdvancedSearch1Value As String
    Friend SettingsAdvancedSearch2Name As String
    Friend SettingsAdvancedSearch2Value As String
    Friend SettingsAdvancedSearch3Name As String
    Friend SettingsAdvancedSearch3Value As String
    Friend SettingsAdvancedSearch4Name As String
    Friend SettingsAdvancedSearch4Value As String
    Friend SettingsAdvancedSearch5Name As String
    Friend SettingsAdvancedSearch5Value As String
    Friend SettingsAdvancedSearch6Name As String
    Friend SettingsAdvancedSearch6Value As String
    Friend SettingsAdvancedSearch7Name As String
    Friend SettingsAdvancedSearch7Value As String
    Friend SettingsAdvancedSearch8Name As String
    Friend SettingsAdvancedSearch8Value As String
    Friend SettingsAdvancedSearch9Name As String
    Friend SettingsAdvancedSearch9Value As String
    Friend SettingsAdvancedSearch10Name As String
    Friend SettingsAdvancedSearch10Value As String
    Friend SettingsAdvancedSearch1XName As String
    Friend SettingsAdvancedSearch1XValue As String
    Friend SettingsAdvancedSearch2XName As String
    Friend SettingsAdvancedSearch2XValue As String
    Friend SettingsAdvancedSearch3XName As String
    Friend SettingsAdvancedSearch3XValue As String
    Friend SettingsAdvancedSearch4XName As String
    Friend SettingsAdvancedSearch4XValue As String
    Friend SettingsAdvancedSearch5XName As String
    Friend SettingsAdvancedSearch5XValue As String
    Friend SettingsAdvancedSearch6XName As String
    Friend SettingsAdvancedSearch6XValue As String
    Friend SettingsAdvancedSearch7XName As String
    Friend SettingsAdvancedSearch7XValue As String
    Friend SettingsAdvancedSearch8XName As String
    Friend SettingsAdvancedSearch8XValue As String
    Friend SettingsAdvancedSearch9XName As String
    Friend SettingsAdvancedSearch9XValue As String
    Friend SettingsAdvancedSearch10XName As String
    Friend SettingsAdvancedSearch10XValue As String
    ''' <summary>
    ''' Widths of the main form's grid columns, one String per column, each parsed separately by
    ''' whatever code applies it.
    ''' </summary>
    Friend SettingsMainFormLocSize As String
    Friend SettingsMainFormTreeWidth As String
    Friend SettingsMainFormGridColNameWidth As String
    Friend SettingsMainFormGridColIDWidth As String
    Friend SettingsMainFormGridColGWidth As String
    Friend SettingsMainFormGridColTYWidth As String
    Friend SettingsMainFormGridColSiteWidth As String
    Friend SettingsMainFormGridColBUWidth As String
    Friend SettingsMainFormGridColRCWidth As String
    Friend SettingsMainFormGridColLGWidth As String
    Friend SettingsMainFormGridColTerminatedWidth As String
    Friend SettingsMainFormGridColWorkPhoneWidth As String
    ''' <summary>
    ''' These two are Color structures and start as Color.Empty, unlike the employee-list tree
    ''' colours below, which are kept as Strings and need converting before use.
    ''' </summary>
    Friend SettingsTreeBackColor As Color
    Friend SettingsTreeForeColor As Color
    Friend SettingsTreeBold As Boolean
    Friend SettingsEmpListTreeBackColor As String
    Friend SettingsEmpListTreeForeColor As String
    Friend SettingsEmpListTreeFontBold As Boolean
    ''' <summary>
    ''' Starts at 0 until assigned, so consumers must allow for a zero weight.
    ''' </summary>
    Friend SettingsEmpListTreeFontWeight As Integer
    Friend SettingsAHFormLocationX As String
    Friend SettingsAHFormLocationY As String
    Friend SettingsAHFormWidth As String
    Friend SettingsAHFormHeight As String
    Friend SettingsAHFormGridColPAFWidth As String
    Friend SettingsAHFormGridColActionWidth As String
    Friend SettingsAHFormGridColEffectiveWidth As String
    Friend SettingsAHFormGridColBoardWidth As String
    Friend SettingsAHFormGridColPositionWidth As String
    Friend SettingsAHFormGridColBAWidth As String
    Friend SettingsAHFormGridColAFWidth As String
    Friend SettingsAHFormGridColEntryWidth As String
    Friend SettingsAHFormGridColOperIDWidth As String
    Friend SettingsAHFormGridColSRCWidth As String
    ''' <summary>
    ''' The Index fields sit beside the Width fields of the same columns, so column order and column
    ''' size are stored apart and can be restored independently.
    ''' </summary>
    Friend SettingsAHFormGridColPAFIndex As String
    Friend SettingsAHFormGridColActionIndex As String
    Friend SettingsAHFormGridColEffectiveIndex As String
    Friend SettingsAHFormGridColBoardIndex As String
    Friend SettingsAHFormGridColPositionIndex As String
    Friend SettingsAHFormGridColBAIndex As String
    Friend SettingsAHFormGridColAFIndex As String
    Friend SettingsAHFormGridColEntryIndex As String
    Friend SettingsAHFormGridColOperIDIndex As String
    Friend SettingsAHFormGridColSRCIndex As String
    Friend SettingsRCA002FormLocSize As String
    Friend SettingsRCA002FormColCount As String
    ''' <summary>
    ''' Arrays declared without a size stay Nothing until assigned. Nothing here ties a ColCount
    ''' string to the length of its matching ColWidths array, so readers must check both.
    ''' </summary>
    Friend SettingsRCA002FormColWidths() As String
    Friend SettingsCARTPIFormLocationX As String
    Friend SettingsCARTPIFormLocationY As String
    Friend SettingsCARTPIFormWidth As String
    Friend SettingsCARTPIFormHeight As String
    Friend SettingsCARTAIFormLocSize As String
    Friend SettingsCARTAIFormColCount As String
    Friend SettingsCARTAIFormColWidths() As String
    Friend SettingsCARTCTLFormLocSize As String
    ''' <summary>
    ''' Unlike the String width arrays near it, this array and several after it hold Integer widths,
    ''' so they need no parsing but also have no representation for a missing entry.
    ''' </summary>
    Friend SettingsCARTCTLFormColWidths() As Integer
    Friend SettingsCARTSUBFormLocSize As String
    Friend SettingsCARTSUBFormColWidths() As Integer
    Friend SettingsRCACOMMENTSFormLocSize As String
    Friend SettingsRCACOMMENTSFormColWidths() As Integer
    Friend SettingsSTRSLOADFormLocSize As String
    Friend SettingsPERSLOADFormLocSize As String
    Friend SettingsTRANSCTLFormLocSize As String
    Friend SettingsTRANSCTLALLFormLocSize As String
    Friend SettingsTRANSCTLALLFormColCount As String
    Friend SettingsTRANSCTLALLFormColWidths() As Integer
    Friend SettingsXMLDownloadFormLocSize As String
    Friend SettingsXMLDownloadFormColCount As String
    Friend SettingsXMLDownloadFormColWidths() As String
    Friend SettingsXMLDownloadFileFormLocSize As String
    Friend SettingsCAPDLXMLFormLocationX As String
    Friend SettingsCAPDLXMLFormLocationY As String
    Friend SettingsCAPDLXMLFormWidth As String
    Friend SettingsCAPDLXMLFormHeight As String
    Friend SettingsCAPDLXMLFormColCount As String
    Friend SettingsCAPDLXMLFormColWidths() As String
    Friend SettingsCAPDLXMLFileFormLocationX As String
    Friend SettingsCAPDLXMLFileFormLocationY As String
    Friend SettingsCAPDLXMLFileFormWidth As String
    Friend SettingsCAPDLXMLFileFormHeight As String
    Friend SettingsSTRSLocSize As String
    Friend SettingsSTRSFormColCount As String
    Friend SettingsSTRSFormColWidths() As String
	Friend SettingsPERSLocSize As String
    Friend SettingsPERSFormColCount As String
    Friend SettingsPERSFormColWidths() As String
	Friend SettingsRecentJobsFormLocSize As String
    Friend SettingsRecentJobsFormColWidths As String
    Friend SettingsRecentJobsFormColPositions As String
    Friend SettingsPERSorSTRSSORTMODE As String
    Friend SettingsNumberOfRecentlyViewedEmployees As String
    Friend SettingsSaveEmployeeHistoryList As String
    Friend SettingsGUIPAF_DI As UserSecurityManager.USERSEC_GUIPAF_DI
    Friend SettingsAutoActionLogModeOn As Boolean
    Friend SettingsActivateWindowOnMouseHover As Boolean
    ''' <summary>
    ''' Byte counts kept as text, one per letter suffix. Each is a separate value, and each must be
    ''' parsed before it can be compared with a size.
    ''' </summary>
    Friend SettingsAppSettingsManagerSavedBytesCountG As String
    Friend SettingsAppSettingsManagerSavedBytesCountD As String
    Friend SettingsAppSettingsManagerSavedBytesCountU As String
    Friend SettingsRecentlyViewedEmployeesManagerSavedBytesCount As String
    Friend SettingsAutoHighlightRequiredFields As Boolean
	Friend SettingsAddToGrid As Boolean
	Friend SettingsSortChronologically As Boolean
	Friend SettingsSelectRetrievedEmployee As Boolean
	Friend SettingsFocusOnSearchPanel As Boolean
	Friend SettingsRCA341DownloadFolder As String
	''' <summary>
	''' This folder list comes with an Integer count, so the count is already numeric, but it can
	''' still differ from the array's real length if the two are not updated together.
	''' </summary>
	Friend SettingsRCA341DownloadFolders() As String
	Friend SettingsRCA341DownloadFoldersCount As Integer
	Friend SettingsCAPDLXMLDownloadFolder As String
    ''' <summary>
    ''' Follows the same pattern as the RCA341 folder list: one current folder, an array of folders,
    ''' and an Integer count for the array.
    ''' </summary>
    Friend SettingsCAPDLXMLDownloadFolders() As String
    Friend SettingsCAPDLXMLDownloadFoldersCount As Integer
    Friend SettingsEmployeeSearchFieldsInfoSavedBytesCount As String

#Region " Logging"

    ''' <summary>
    ''' Private to the module, so only code in this module can open, write or close the call log. It
    ''' is Nothing until a writer is opened.
    ''' </summary>
    Private _CALLLogWriter As StreamWriter = Nothing
    ''' <summary>
    ''' Starts as False, so call logging stays off until this flag is set to True.
    ''' </summary>
    Private _CallLogging As Boolean

    ''' <summary>
    ''' The status log uses the same pattern as the call log: a private writer that stays Nothing
    ''' until opened, plus its own on/off flag, so each log can be enabled or disabled separately.
    ''' </summary>
    Private _STATUSLogWriter As StreamWriter = Nothing
    Private _STATUSLogging As Boolean

#End Region

End Module
