' Holds the module's shared, process-wide state along with a few small helpers. The state covers
' lookup arrays fetched from the server, each kept with district and year strings, and
' string-keyed masterfile dictionaries. It also holds the default and current color schemes,
' Quik-Peek settings and column-added flags. The security helpers read _SecuritySettings:
' EnableSSNBtn checks the GUIEMPID entry, and both IsDistrictAllowed overloads compare CHGDIS with
' TELTANORClass.UserDiNo. SetUpAccountClass and GetObjectPartOfAccountClass both take the
' account-number layout from a GLDSYS.DISTRICT. The first copies that layout into a
' TELTANORAccountClass, and the second uses it to cut the object field out of an account string.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.GLDSYS
Imports System.Drawing
Imports System.Windows.Forms
Imports TELTANORSystem.Databases

Partial Module modGlobal

    ''' <summary>
    ''' #1/1/0001# is the same value as Date.MinValue, the default of an uninitialized Date.
    ''' </summary>
    Public Const NULL_DATE As Date = #1/1/0001#
    ''' <summary>
    ''' Kept apart from NULL_DATE because it is a different instant; a comparison against one will
    ''' not match the other.
    ''' </summary>
    Public Const NULL_DATE_SERVER As Date = #1/1/1900#

    ''' <summary>
    ''' data requested from the server
    ''' </summary>
    ''' <remarks></remarks>
    Friend _PCBonusCode As M_PC_BONUS_CODE() = Nothing
    ''' <summary>
    ''' Companion strings for _PCBonusCode; like every district and year string below, they start
    ''' empty while their array starts as Nothing.
    ''' </summary>
    Friend _PCBonusCodeDist As String = ""
    Friend _PCBonusCodeYear As String = ""
    ''' <summary>
    ''' The plain bonus-code cache follows the same array-plus-district-plus-year pattern as the PC
    ''' bonus codes above it.
    ''' </summary>
    Friend _BonusCode As M_BONUS_CODE() = Nothing
    Friend _BonusCodeDist As String = ""
    Friend _BonusCodeYear As String = ""
    ''' <summary>
    ''' Locations carry only a district string, with no year.
    ''' </summary>
    Friend _Locations As LOCATION() = Nothing
    Friend _LocationDist As String = ""
    ''' <summary>
    ''' The work calendar is keyed by both district and year, so it has two companion strings.
    ''' </summary>
    Friend _WorkCalendar As D_CALENDAR() = Nothing
    Friend _WorkCalDist As String = ""
    Friend _WorkCalYear As String = ""
    ''' <summary>
    ''' Job codes and job categories each keep only a district string.
    ''' </summary>
    Friend _JobCodes As M_JOB_CODE() = Nothing
    Friend _JobCodeDist As String = ""
    Friend _JobCategories As M_JOB_CAT() = Nothing
    Friend _JobCatDist As String = ""
    ''' <summary>
    ''' Positions keep both a district and a year string.
    ''' </summary>
    Friend _Positions As D_PC_POSITION() = Nothing
    Friend _PositionDist As String = ""
    Friend _PositionYear As String = ""
    ''' <summary>
    ''' Experience types keep only a district string.
    ''' </summary>
    Friend _Experience As M_EXP_TYPE() = Nothing
    Friend _ExperienceDist As String = ""


    ''' <summary>
    ''' The salary schedule array has its own district and year strings, following the same pattern
    ''' as the caches above.
    ''' </summary>
    Friend _SalSchedule As SalarySchedule() = Nothing
    Friend _SalScheduleDist As String = ""
    Friend _SalScheduleYear As String = ""


    ''' <summary>
    ''' Both retirement preset dates start at the date picker's ZERO_DATE, not at NULL_DATE.
    ''' </summary>
    Friend _PERSPresetDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Friend _STRSPresetDate As Date = TELTANORDateTimePicker.ZERO_DATE

    ''' <summary>
    ''' Starts empty, as do the default STRS and PERS year and month strings below.
    ''' </summary>
    Friend _UpdateErrorMsg As String = ""
    Friend _DefaultSTRSYear As String = ""
    Friend _DefaultSTRSMonth As String = ""
    Friend _DefaultPERSYear As String = ""
    Friend _DefaultPERSMonth As String = ""
    ''' <summary>
    ''' Starts as "HRCART" rather than empty.
    ''' </summary>
    Friend PresetSystem As String = "HRCART"
    Friend __PrintFormPrinter As String = ""
    ''' <summary>
    ''' The default color scheme
    ''' </summary>
    ''' <remarks></remarks>
    Friend _DefaultHatchColors() As Color = {Color.LightBlue, Color.LightGreen, Color.Orange, Color.LightPink, Color.Yellow}
    ''' <summary>
    ''' Takes entries 2, 6, 9, 13 and 15 of the sixteen basic colors, while the current
    ''' _Hatch16Colors starts from entries 0 through 4, so the default and starting 16-color schemes
    ''' differ.
    ''' </summary>
    Friend _DefaultHatch16Colors() As Color = {frm16ColorPicker.SixteenBasicColors(2), frm16ColorPicker.SixteenBasicColors(6), frm16ColorPicker.SixteenBasicColors(9), frm16ColorPicker.SixteenBasicColors(13), frm16ColorPicker.SixteenBasicColors(15)}
    ''' <summary>
    ''' Five entries, one per entry in the default hatch color arrays, all black.
    ''' </summary>
    Friend _DefaultHatchForeColors() As Color = {Color.Black, Color.Black, Color.Black, Color.Black, Color.Black}
    ''' <summary>
    ''' The first FromArgb argument is alpha, so 255 makes the color fully opaque with RGB 255, 255,
    ''' 192.
    ''' </summary>
    Friend _DefaultSearchGridAlernatingColor As Color = Color.FromArgb(255, 255, 255, 192)

    ''' <summary>
    ''' For Quik-Peek window on EmpListTree
    ''' </summary>
    ''' <remarks></remarks>
    Friend _DefaultGridHighlightBackColor As Color = Color.FromArgb(255, 255, 224, 192)
    ''' <summary>
    ''' Paired with the highlight back color above, both used for the Quik-Peek grid.
    ''' </summary>
    Friend _DefaultGridHighlightForeColor As Color = Color.Maroon

    ''' <summary>
    ''' Default text color for employee entries.
    ''' </summary>
    Friend _DefaultEmployeeForeColor As Color = Color.Black

    ''' <summary>
    ''' Back and fore defaults for the employee list tree.
    ''' </summary>
    Friend _DefaultEmpListTreeBackColor As Color = Color.White
    Friend _DefaultEmpListTreeForeColor As Color = Color.Black

    ''' <summary>
    ''' Stores the default color scheme
    ''' </summary>
    ''' <remarks></remarks>
    Friend _HatchColors() As Color = {Color.LightBlue, Color.LightGreen, Color.Orange, Color.LightPink, Color.Yellow}
    ''' <summary>
    ''' Initialized from the first five of the sixteen basic colors, not from _DefaultHatch16Colors.
    ''' </summary>
    Friend _Hatch16Colors() As Color = {frm16ColorPicker.SixteenBasicColors(0), frm16ColorPicker.SixteenBasicColors(1), frm16ColorPicker.SixteenBasicColors(2), frm16ColorPicker.SixteenBasicColors(3), frm16ColorPicker.SixteenBasicColors(4)}
    ''' <summary>
    ''' Five black fore colors, matching the five hatch colors by position.
    ''' </summary>
    Friend _HatchForeColors() As Color = {Color.Black, Color.Black, Color.Black, Color.Black, Color.Black}
    ''' <summary>
    ''' Five black fore colors matching _Hatch16Colors by position.
    ''' </summary>
    Friend _Hatch16ForeColors() As Color = {Color.Black, Color.Black, Color.Black, Color.Black, Color.Black}
    ''' <summary>
    ''' Every masterfile dictionary from here down maps a string key to an IMasterfileRetriever and
    ''' starts empty.
    ''' </summary>
    Friend _BargainingUnitDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BoardDatesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CertifLevelDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CertifTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CountryStateDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CredentialDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DeductionCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DistrictsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EmployeeTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EthnicityDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _InstitutionDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Immunization, medical and handicap lookups each have their own dictionary of the same shape.
    ''' </summary>
    Friend _ImmunizationDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _MedicalDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _HandicapDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LanguageDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LocationDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PAFCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayScheduleDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ReportCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SubjectDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EducationLevelDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _MajorsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SkillCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SkillCodeTypesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Last of the general masterfile dictionaries; the benefits group follows.
    ''' </summary>
    Friend _InserviceCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)

    'Benefits
    Friend _AbsenceACDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Absence indices sit beside the absence dictionary above, in separate maps.
    ''' </summary>
    Friend _AbsenceIndicesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BenStatusDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BonusCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Same key and value types as _BonusCodeDictionary, but a separate map.
    ''' </summary>
    Friend _BonusCodeDictionary2 As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Comments
    ''' </summary>
    Friend _CommentTypesDictionary As New Dictionary(Of String, GlobalServerCalls.CommentType)
    'Pay Calculation, Payback, Longevity, Optional Pay
    Friend _ContractTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Pay-calculation-related dictionaries, all string keys to IMasterfileRetriever, all empty at
    ''' start.
    ''' </summary>
    Friend _ControlGroupsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DeductionRateDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DependentCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DistPositionDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Separate from _DistrictsDictionary above, though both hold IMasterfileRetriever values.
    ''' </summary>
    Friend _GLDSYSDistrictsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _JobCategoriesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _JobCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LeaveGroupsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LevelCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PackageCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PackageAssignDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Pay codes, pay locations and pay types each get their own map.
    ''' </summary>
    Friend _PayCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayLocationsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PlanCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PlanLevelCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PCPositionDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PendingRetCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Retirement edit and retirement system lookups are kept in separate dictionaries.
    ''' </summary>
    Friend _RetirementEditDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _RetirementSystemDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SeniorityClassDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _StatutoryDedProfileDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _TerminationCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _VoluntaryDedFrequencyDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _WorkCalendarDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Last of the benefits dictionaries.
    ''' </summary>
    Friend _WorkShiftDictionary As New Dictionary(Of String, IMasterfileRetriever)

    ''' <summary>
    ''' Created with only a table name; no columns are defined here.
    ''' </summary>
    Friend _dtPseudocodes As New DataTable("dtPseudocodes")
    'Pay Schedule is often used to get the appropriate record. That will become slow if record is retrieved from server-
    'each time it is needed by the app. After pay schedule is retrieved, store it in a datatable so the record for the
    'selected pay schedule can easily be retrieved.
    Friend _PayScheduleDataTable As New DataTable("_PaySchedule")
    ''' <summary>
    ''' The dialog's Yes result maps to the "Yes, Stay Here" label, so Yes returns False (do not
    ''' close) and every other result returns True (close and drop changes).
    ''' </summary>
    Public Function ConfirmClose(Optional ByVal TransType As String = "", Optional ByVal AltText As String = "Confirm Closing ") As Boolean
        If MessageBox.Show(__C_SAVE_CHANGES_MSG, _
                                AltText & TransType, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button1, "OK", "Yes, Stay Here", "No, Abandon Changes", _
                                "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) _
                            = DialogResult.Yes Then
            ' The user chose to stay.
            Return False
        Else
            ' Any result other than Yes, including the "No, Abandon Changes" choice, allows
            ' closing.
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True only when GUIEMPID has a Y or y at index 11. For example, "NNNNNNNNNNNY" gives
    ''' True, while an 11-character or missing setting gives False.
    ''' </summary>
    Public Function EnableSSNBtn() As Boolean
        'a Y in the 12th position of the setting allows SSN button to be active
        Dim str As String = _SecuritySettings("GUIEMPID")
        ' Sets the default first, so a short or Nothing setting falls through as False.
        EnableSSNBtn = False
        ' The Length > 11 test guards Substring(11, 1) from reading past the end; ToUpper accepts
        ' lowercase y as well.
        If Not str Is Nothing AndAlso str.Length > 11 Then EnableSSNBtn = str.Substring(11, 1).ToUpper = "Y"
    End Function

    ''' <summary>
    ''' Returns the parsed value or 0. For example, "42" gives 42, " 7 " gives 7, and "4a", an empty
    ''' string or Nothing give 0.
    ''' </summary>
    Friend Function ExtractIntegerFromString(ByVal theString As String) As Integer
        Dim result As Integer = 0
        Try
            ' TryParse sets result to 0 on failure instead of throwing, so the value returned is 0
            ' whenever parsing fails.
            Integer.TryParse(theString, result)
            Return result
        Catch ex As Exception
            Return result
        End Try
    End Function

    ''' <summary>
    ''' A Nothing array counts as not containing the value instead of raising an error.
    ''' </summary>
    Friend Function IsIntegerInIntegerArray(ByVal theArray As Integer(), ByVal val As Integer) As Boolean
        If theArray Is Nothing Then
            Return False
        Else
            ' IndexOf returns -1 when the value is absent, so any index of 0 or more means found.
            Return Array.IndexOf(theArray, val) >= 0
        End If
    End Function

    ''' <summary>
    ''' Same Nothing handling as the integer version; the match uses the default equality for
    ''' strings.
    ''' </summary>
    Friend Function IsStringInStringArray(ByVal theArray As String(), ByVal val As String) As Boolean
        If theArray Is Nothing Then
            Return False
        Else
            Return Array.IndexOf(theArray, val) >= 0
        End If
    End Function

    ''' <summary>
    ''' Both ends are inclusive: with min 1 and max 5, the values 1 and 5 give True and 6 gives
    ''' False. If min is greater than max, every value gives False.
    ''' </summary>
    Friend Function IsIntegerInRange(ByVal min As Integer, ByVal max As Integer, ByVal val As Integer) As Boolean
        Return val >= min AndAlso Not (val > max)
    End Function

    ''' <summary>
    ''' Copies the district's account-number layout into the account class and then calls Setup.
    ''' </summary>
    Friend Sub SetUpAccountClass(ByRef actin As TELTANORAccountClass, ByVal Districtin As GLDSYS.DISTRICT)
        ' On Error Resume Next skips any failing statement and moves to the next, so a bad field
        ' leaves that entry unset without stopping the rest.
        On Error Resume Next
        actin.FldCount = Districtin.AcNoFields
        ' Loops over fields 0 to AcNoFields - 1 and copies each field's length, delimiter and
        ' numeric flag.
        For i As Integer = 0 To Districtin.AcNoFields - 1
            actin.FldLen(i) = Districtin.AcFieldLen(i)
            actin.FldDelimiter(i) = CChar(Districtin.AcFieldDelim(i))
            ' Only a field type of exactly "N" is marked numeric; any other type code gives False.
            actin.FldNumeric(i) = CBool(IIf(Districtin.AcFieldType(i) = "N", True, False))
        Next
        actin.AcctTitle = Districtin.AcctTitle
        actin.AllowLookUp = True
        ' Joins the district number and the user year, each padded to two digits. For example,
        ' district 3 with year 24 gives "AccountEntryList0324".
        actin.DataName = "AccountEntryList" & String.Format("{0:00}", CInt(Districtin.No)) & String.Format("{0:00}", CInt(TELTANORClass.UserYear))
        ' Called only after the field count, lengths, delimiters, numeric flags, title, lookup
        ' flag and data name have all been assigned.
        actin.Setup()
    End Sub

    ''' <summary>
    ''' Returns the object field of an account number, located by the district's layout, or Nothing.
    ''' </summary>
    Friend Function GetObjectPartOfAccountClass(ByVal theAccountClassNumber As String, ByVal theDist As GLDSYS.DISTRICT) As String
        ' A Nothing, empty or all-blank account number returns Nothing before the district is
        ' read.
        If IsNothing(theAccountClassNumber) Then
            Return Nothing
        ElseIf String.IsNullOrEmpty(theAccountClassNumber.Trim()) Then
            Return Nothing
        Else
            Dim objectPart As String = Nothing
            Try
                ' ObjectLoc is a 1-based field number and AcFieldStart holds 1-based character
                ' positions, hence the two - 1 adjustments.
                Dim objectLoc As Integer = theDist.ObjectLoc
                Dim fieldStart As Integer = theDist.AcFieldStart(objectLoc - 1)
                Dim fieldLen As Integer = theDist.AcFieldLen(objectLoc - 1)
                ' For example, if ObjectLoc is 3, AcFieldStart(2) is 8 and AcFieldLen(2) is 4,
                ' this returns characters 8 to 11 of the account string.
                objectPart = theAccountClassNumber.Substring(fieldStart - 1, fieldLen)
            Catch ex As Exception
            End Try
            ' Still Nothing if any step above threw, for example when the account string is too
            ' short for the field.
            Return objectPart
        End If
    End Function

    ''' <summary>
    ''' A district number that does not convert to an integer returns False. The same happens when
    ''' TELTANORClass.UserDiNo does not convert, even if CHGDIS is set.
    ''' </summary>
    Friend Function IsDistrictAllowed(ByVal theDistNo As String) As Boolean
        ' Starts at -1 but is overwritten before use, or the method returns early.
        Dim distNo As Integer = -1
        Dim userDistNo As Integer
        Dim chgDis As String = _SecuritySettings("CHGDIS")
        Dim allowed As Boolean
        Try
            distNo = CInt(theDistNo)
            userDistNo = CInt(TELTANORClass.UserDiNo)
        Catch ex As Exception
            Return False
        End Try
        ' With no CHGDIS entry, only the user's own district is allowed.
        If String.IsNullOrEmpty(chgDis) Then
            Try
                If distNo = userDistNo Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                Return False
            End Try
        ElseIf distNo = 0 Then
            Return False
        Else
            allowed = False
            Try
                ' CHGDIS holds one flag per district at 1-based position distNo. For example, with
                ' "YNY", district 3 reads "Y" and district 2 reads "N", and that character goes
                ' through HPYesNoToBoolean.
                allowed = HPYesNoToBoolean(chgDis.Substring(distNo - 1, 1))
            Catch ex As Exception
                ' A district beyond the end of CHGDIS, or a negative one, makes Substring throw
                ' and gives False.
                Return False
            End Try
            Return allowed
        End If
    End Function

    ''' <summary>
    ''' Applies the same checks, in the same order, as the one-argument overload above: parse both
    ''' numbers, use the own-district rule when CHGDIS is empty, refuse district 0, then read the
    ''' per-district flag.
    ''' </summary>
    Friend Function IsDistrictAllowed(ByVal theDistNo As String, ByVal includeIfSubsDist As Boolean, ByVal includeIfSubsInspectAccessOn As Boolean) As Boolean
        Dim distNo As Integer = -1
        Dim userDistNo As Integer
        Dim chgDis As String = _SecuritySettings("CHGDIS")
        Dim allowed As Boolean
        Try
            distNo = CInt(theDistNo)
            userDistNo = CInt(TELTANORClass.UserDiNo)
        Catch ex As Exception
            Return False
        End Try
        ' Empty or missing CHGDIS means an exact match with the user's district is required.
        If String.IsNullOrEmpty(chgDis) Then
            Try
                If distNo = userDistNo Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                Return False
            End Try
        ElseIf distNo = 0 Then
            Return False
        Else
            allowed = False
            Try
                ' Same 1-based flag lookup in CHGDIS as the overload above.
                allowed = HPYesNoToBoolean(chgDis.Substring(distNo - 1, 1))
            Catch ex As Exception
                Return False
            End Try
            Return allowed
        End If
    End Function

    ''' <summary>
    ''' Each of the column-added flags below starts False.
    ''' </summary>
    Friend _EducationColumnsAdded As Boolean = False
    Friend _InstitutionColumnsAdded As Boolean = False
    Friend _MajorColumnsAdded As Boolean = False
    Friend _InserviceColumnsAdded As Boolean = False
    Friend _SubjectColumnsAdded As Boolean = False
    Friend _SkillsColumnsAdded As Boolean = False
    Friend _CertifTypeColumnsAdded As Boolean = False
    Friend _RefusalColumnsAdded As Boolean = False
    Friend _JobCodeColumnsAdded As Boolean = False
    Friend _LocationColumnsAdded As Boolean = False
    Friend _PayScheduleColumnsAdded As Boolean = False

    ''' <summary>
    ''' The four Quik-Peek settings maps all use string keys and string values and start empty.
    ''' </summary>
    Friend SettingsQuikPeekColumnOrderDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekColumnWidthDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDimensionsDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDataFormMappingDictionary As New Dictionary(Of String, String)

    ''' <summary>
    ''' see Handler_QuikPeekHandler()
    ''' </summary>
    ''' <remarks></remarks>
    Friend _RecentlyViewedEmployeesMgr As RecentlyViewedEmployeesManager = New RecentlyViewedEmployeesManager

    ''' <summary>
    ''' By default, will be the first tab on tabcontrol
    ''' </summary>
    ''' <remarks></remarks>
    Friend SettingsEmployeeSearchDefaultTabIndex As Integer = 0

    ''' <summary>
    ''' Holds one AutoCompleteStringCollection per TextBox, since the TextBox itself is the key.
    ''' </summary>
    Private CustomSourceDicForTextBoxes As New Dictionary(Of TextBox, AutoCompleteStringCollection)

End Module
