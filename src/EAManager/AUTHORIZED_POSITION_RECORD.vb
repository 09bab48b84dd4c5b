' Loads one position record from the server for a district, fiscal year and position number, keeps
' its fields as editable properties, and looks up the supervisor's name in a second request.
' GetData builds the request with AUTHORIZED_POSITION_REQUEST_BUFFER and runs it through the
' instance's DataManager. It parses the first reply with D_PC_POSITION.FromString, then calls
' GetSupervisorName, which reuses that DataManager's command. The start and end date setters also
' remember the first value each receives. Call GetData before ValidateSupervisorName, since only
' GetData gives the command its socket.
Imports System.Text
Imports TELTANORSystem.Databases.PERPAY.D_PC_POSITION
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI

Namespace EAManager

    Public Class AUTHORIZED_POSITION_RECORD
        Private _PositionCode As Int32
        Private _PositionName As String
        Private _PositionAbbr As String
        Private _District As String
        Private _Year As String
        Private _ScheduleNo As String
        Private _ScheduleRange As String
        Private _ScheduleStep As String
        Private _StartDate As Date
        Private _EndDate As Date
        Private _LocationCode As Int32
        Private _PayRate As Double
        Private _DaysWeek As Int32
        Private _MonthsYear As Single
        Private _DaysYear As Single
        Private _HoursDay As Single
        Private _BenefitMask As String
        Private _BonusCodes() As String
        Private _Shift As String
        Private _JobFTE As Double
        Private _JobCode As Int32
        Private _ApplicationOpen As Date
        Private _Seniority As String
        Private _ContractType As String
        Private _WorkCalendarCode As Int32
        Private _EffectiveDate As Date
        Private _PayType As String
        Private _EditFlag As String
        Private _SupervisorPositionNumber As Int32
        Private _SupervisorName As String

        ' Additional properties not read from the server
        Private _StartDateInitSet As Boolean = False
        ''' <summary>
        ''' Cleared by Initialize and set by the first EndDate assignment. After that, _EndDateInit
        ''' keeps that first value while _EndDate may keep changing.
        ''' </summary>
        Private _EndDateInitSet As Boolean = False
        ''' <summary>
        ''' _StartDateInit and _EndDateInit hold the first value set through the public properties,
        ''' not the value loaded by GetData. GetData writes the backing fields directly and leaves
        ''' both flags False.
        ''' </summary>
        Private _StartDateInit As Date
        Private _EndDateInit As Date

        ''' <summary>
        ''' Expected length of one position record for the server's data type. As a shared read-only
        ''' field it is computed when the class is first used, so EntryPoint._MySocketProxy must be
        ''' ready by then. GetData requests records of this size and rejects a reply of any other
        ''' length.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = TELTANORSystem.Databases.PERPAY.D_PC_POSITION.GetSize(EntryPoint._MySocketProxy.ServerDataType)

        ''' <summary>
        ''' Each record owns its DataManager; GetData configures it, and GetSupervisorName builds on
        ''' the command it then holds.
        ''' </summary>
        Private _DM As New SolteZa.DataManager.DataManager

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Resets every field, including the first-value flags, so a failed GetData leaves blank
        ''' values rather than those of a previously loaded position. Dates are reset to Nothing,
        ''' which is Date.MinValue, except ApplicationOpen, which gets the date picker's ZERO_DATE.
        ''' </summary>
        Private Sub Initialize()
            _PositionCode = 0
            _PositionName = ""
            _PositionAbbr = ""
            _District = ""
            _Year = ""
            _ScheduleNo = ""
            _ScheduleRange = ""
            _ScheduleStep = ""
            _StartDate = Nothing
            _EndDate = Nothing
            _LocationCode = 0
            _PayRate = 0.0#
            _DaysWeek = 0
            _MonthsYear = 0
            _DaysYear = 0
            _HoursDay = 0
            _BenefitMask = ""
            _BonusCodes = Nothing
            _Shift = ""
            _JobFTE = 0.0#
            _JobCode = 0
            _ApplicationOpen = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
            _Seniority = ""
            _ContractType = ""
            _WorkCalendarCode = 0
            _EffectiveDate = Nothing
            _PayType = ""
            _EditFlag = ""
            _SupervisorPositionNumber = 0
            _SupervisorName = ""
            _StartDateInitSet = False
            _EndDateInitSet = False
            _StartDateInit = Nothing
            _EndDateInit = Nothing
        End Sub

        ''' <summary>
        ''' Returns True only when the query succeeds and its first reply string is exactly one
        ''' record long; any further replies are ignored. On False, every property is left as
        ''' Initialize set it. A True result does not depend on the supervisor lookup, which may
        ''' leave SupervisorName empty.
        ''' </summary>
        Public Function GetData(ByVal district As String, ByVal fiscalYear As String, ByVal positionNo As String) As Boolean
            Dim bSuccessful As Boolean = False
            Dim posRec As New TELTANORSystem.Databases.PERPAY.D_PC_POSITION("")

            Dim requestBufferList() As String = Nothing
            Dim requestBuffer As New AUTHORIZED_POSITION_REQUEST_BUFFER(district, fiscalYear, positionNo)

            Dim theMC As New DataManager.MESSAGE_COMMAND
            theMC.SearchSocket = EntryPoint._MySocketProxy
            theMC.RequestBuffer = requestBuffer
            theMC.MessageCommand = "04"
            theMC.MessageOption = "54"
            theMC.RecordSize = BUFFERSIZE

            _DM.SetServerCommand(theMC)
            ' Resetting before the query means no outcome, success or failure, leaves values from
            ' an earlier load.
            Initialize()

            ' The first operator is And, not AndAlso, so the reply checks run whether or not
            ' ExecuteQueryCommand succeeded. The null and length checks that follow short-circuit,
            ' so requestBufferList(0) is read only when the list has an element.
            If _DM.ExecuteQueryCommand(requestBufferList) And ((Not requestBufferList Is Nothing) AndAlso (requestBufferList.Length > 0)) AndAlso (requestBufferList(0).Length = TELTANORSystem.Databases.PERPAY.D_PC_POSITION.GetSize(EntryPoint._MySocketProxy.ServerDataType)) Then
                bSuccessful = True
                posRec = posRec.FromString(requestBufferList(0), EntryPoint._MySocketProxy.ServerDataType)

                _PositionCode = posRec.Code
                _PositionName = posRec.Name
                _PositionAbbr = posRec.NameAbbr
                _District = posRec.Dist.ToString
                _Year = posRec.Year.ToString
                _ScheduleNo = posRec.SchedNo
                _ScheduleRange = posRec.SchedRange
                _ScheduleStep = posRec.SchedStep
                _StartDate = posRec.StartDate
                _EndDate = posRec.EndDate
                _LocationCode = posRec.Location
                _PayRate = posRec.PayRate
                ' DaysWeek is converted with StringToInteger, while the other numeric fields are
                ' assigned as they come from the record.
                _DaysWeek = StringToInteger(posRec.DaysWeek)
                _MonthsYear = posRec.MonthsYear
                _DaysYear = posRec.DaysYear
                _HoursDay = posRec.HoursDay
                ' The BenMaskX1 elements are joined with no separator, so each element becomes
                ' consecutive characters of one mask string.
                _BenefitMask = String.Join("", posRec.BenMaskX1)
                _BonusCodes = posRec.BonusCode
                _Shift = posRec.Shift
                _JobFTE = posRec.JobFte
                _JobCode = posRec.JobCode
                _ApplicationOpen = posRec.ApplOpenDate
                _Seniority = posRec.SeniorityClass
                _ContractType = posRec.ContractType
                _WorkCalendarCode = posRec.WorkCalendar
                _EffectiveDate = posRec.EffDate
                _PayType = posRec.PayType
                _EditFlag = posRec.CalcFlag
                _SupervisorPositionNumber = posRec.SupPos
                ' Runs a second server request. It needs _District, _Year,
                ' _SupervisorPositionNumber and both dates already set, which is why it comes
                ' last.
                _SupervisorName = GetSupervisorName()
            End If

            Return bSuccessful
        End Function

        ''' <summary>
        ''' Builds a 42-character request from the stored district, year and supervisor position
        ''' number plus a date range, sends it with the DataManager's current command, and returns
        ''' the first 15 characters of the first reply. A failed query, an empty reply or a reply
        ''' shorter than 15 characters yields an empty string rather than an exception.
        ''' </summary>
        Private Function GetSupervisorName(Optional ByVal startDate As Date = Nothing, Optional ByVal endDate As Date = Nothing) As String
            Dim supName As String = ""
            Dim supRequestBuffer As String = ""

            Dim requestBuffer As New StringBuilder(42)

            ' An omitted Optional Date defaults to Nothing, which is Date.MinValue. This
            ' comparison therefore detects a missing argument and falls back to the record's own
            ' start date; passing Date.MinValue explicitly has the same effect.
            If startDate = Date.MinValue Then
                startDate = _StartDate
            End If

            If endDate = Date.MinValue Then
                endDate = _EndDate
            End If

            With requestBuffer
                .Append(CoreRoutines.GetFixedLengthString(_District, 2, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(_Year, 2, " "c))
                .Append(CoreRoutines.GetFixedLengthString(_SupervisorPositionNumber, 6, "0"c))
                ' The blank-or-date choice tests the record's _StartDate, not the startDate
                ' argument. When the record's start is a zero date, six spaces are sent even if
                ' the caller passed a real date; otherwise the argument is formatted.
                If (isZeroDate(_StartDate)) Then
                    .Append(CoreRoutines.GetFixedLengthString(" ", 6, " "c))
                Else
                    ' MMddyy gives six digits (month, day, two-digit year), filling the field
                    ' exactly.
                    .Append(CoreRoutines.GetFixedLengthString(Format$(startDate, "MMddyy"), 6, " "c))
                End If

                If (isZeroDate(_EndDate)) Then
                    .Append(CoreRoutines.GetFixedLengthString(" ", 6, " "c))
                Else
                    .Append(CoreRoutines.GetFixedLengthString(Format$(endDate, "MMddyy"), 6, " "c))
                End If

                ' Field widths 2 + 2 + 6 + 6 + 6 + 20 add up to 42, the StringBuilder's initial
                ' capacity.
                .Append(Space(20))
            End With

            supRequestBuffer = requestBuffer.ToString

            Dim requestBufferList() As String = Nothing
            ' Starts from the DataManager's current command rather than a new one and sets no
            ' SearchSocket, so the socket comes from the command set earlier; in this class only
            ' GetData assigns it.
            Dim theMC As DataManager.MESSAGE_COMMAND = _DM.MC
            theMC.RequestBuffer = supRequestBuffer
            theMC.MessageCommand = "12"
            theMC.MessageOption = "19"
            ' Reply records are expected to be 25 + 10 = 35 characters, of which only the first 15
            ' are used as the name.
            theMC.RecordSize = 25 + 10

            _DM.SetServerCommand(theMC)

            If _DM.ExecuteQueryCommand(requestBufferList) Then
                ' Substring(0, 15) throws when the reply is shorter than 15 characters. The empty
                ' Catch swallows that and any other error, leaving supName as an empty string.
                Try
                    If (requestBufferList IsNot Nothing) AndAlso (requestBufferList.Length > 0) Then
                        supName = requestBufferList(0).Substring(0, 15)
                    End If
                Catch e As Exception
                End Try
            End If

            Return supName
        End Function

        ''' <summary>
        ''' Looks up the supervisor for the given date range and stores the result, replacing the
        ''' previous name even when the lookup returns an empty string. Date.MinValue for either
        ''' argument means the record's own date is used instead.
        ''' </summary>
        Public Function ValidateSupervisorName(startDate As Date, endDate As Date) As String
            Dim supname As String = ""

            supname = GetSupervisorName(startDate, endDate)
            _SupervisorName = supname

            Return supname
        End Function

        Public Property PositionCode() As Int32
            Get
                Return _PositionCode
            End Get
            Set(ByVal Value As Int32)
                _PositionCode = Value
            End Set
        End Property

        Public Property PositionName() As String
            Get
                Return _PositionName
            End Get
            Set(ByVal Value As String)
                _PositionName = Value
            End Set
        End Property

        Public Property PositionAbbr() As String
            Get
                Return _PositionAbbr
            End Get
            Set(ByVal Value As String)
                _PositionAbbr = Value
            End Set
        End Property

        Public Property District() As String
            Get
                Return _District
            End Get
            Set(ByVal Value As String)
                _District = Value
            End Set
        End Property

        Public Property Year() As String
            Get
                Return _Year
            End Get
            Set(ByVal Value As String)
                _Year = Value
            End Set
        End Property

        Public Property ScheduleNo() As String
            Get
                Return _ScheduleNo
            End Get
            Set(ByVal Value As String)
                _ScheduleNo = Value
            End Set
        End Property

        Public Property ScheduleRange() As String
            Get
                Return _ScheduleRange
            End Get
            Set(ByVal Value As String)
                _ScheduleRange = Value
            End Set
        End Property

        Public Property ScheduleStep() As String
            Get
                Return _ScheduleStep
            End Get
            Set(ByVal Value As String)
                _ScheduleStep = Value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return _StartDate
            End Get
            Set(ByVal Value As Date)
                ' Every set updates _StartDate, but only the first one after construction or
                ' Initialize is kept in _StartDateInit; later sets leave it unchanged.
                _StartDate = Value

                ' Set only once to the initial value
                If (Not _StartDateInitSet) Then
                    _StartDateInit = Value
                    _StartDateInitSet = True
                End If
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return _EndDate
            End Get
            Set(ByVal Value As Date)
                ' Same first-value rule as StartDate, tracked with _EndDateInit and
                ' _EndDateInitSet.
                _EndDate = Value

                ' Set only once to the initial value
                If (Not _EndDateInitSet) Then
                    _EndDateInit = Value
                    _EndDateInitSet = True
                End If
            End Set
        End Property

        Public Property LocationCode() As Int32
            Get
                Return _LocationCode
            End Get
            Set(ByVal Value As Int32)
                _LocationCode = Value
            End Set
        End Property

        Public Property PayRate() As Double
            Get
                Return _PayRate
            End Get
            Set(ByVal Value As Double)
                _PayRate = Value
            End Set
        End Property

        Public Property DaysWeek() As Int32
            Get
                Return _DaysWeek
            End Get
            Set(ByVal Value As Int32)
                _DaysWeek = Value
            End Set
        End Property

        Public Property MonthsYear() As Single
            Get
                Return _MonthsYear
            End Get
            Set(ByVal Value As Single)
                _MonthsYear = Value
            End Set
        End Property

        Public Property DaysYear() As Single
            Get
                Return _DaysYear
            End Get
            Set(ByVal Value As Single)
                _DaysYear = Value
            End Set
        End Property

        Public Property HoursDay() As Single
            Get
                Return _HoursDay
            End Get
            Set(ByVal Value As Single)
                _HoursDay = Value
            End Set
        End Property

        Public Property BenefitMask() As String
            Get
                Return _BenefitMask
            End Get
            Set(ByVal Value As String)
                _BenefitMask = Value
            End Set
        End Property

        Public Property BonusCodes() As String()
            Get
                ' Returns and stores the array reference itself, so changing an element through
                ' either side changes the other.
                Return _BonusCodes
            End Get
            Set(ByVal Value As String())
                _BonusCodes = Value
            End Set
        End Property

        Public Property Shift() As String
            Get
                Return _Shift
            End Get
            Set(ByVal Value As String)
                _Shift = Value
            End Set
        End Property

        Public Property JobFTE() As Double
            Get
                Return _JobFTE
            End Get
            Set(ByVal Value As Double)
                _JobFTE = Value
            End Set
        End Property

        Public Property JobCode() As Int32
            Get
                Return _JobCode
            End Get
            Set(ByVal Value As Int32)
                _JobCode = Value
            End Set
        End Property

        Public Property ApplicationOpen() As Date
            Get
                ' Holds ZERO_DATE after Initialize, not Date.MinValue like the other dates, until
                ' GetData loads a value.
                Return _ApplicationOpen
            End Get
            Set(ByVal Value As Date)
                _ApplicationOpen = Value
            End Set
        End Property

        Public Property Seniority() As String
            Get
                Return _Seniority
            End Get
            Set(ByVal Value As String)
                _Seniority = Value
            End Set
        End Property

        Public Property ContractType() As String
            Get
                Return _ContractType
            End Get
            Set(ByVal Value As String)
                _ContractType = Value
            End Set
        End Property

        Public Property WorkCalendarCode() As Int32
            Get
                Return _WorkCalendarCode
            End Get
            Set(ByVal Value As Int32)
                _WorkCalendarCode = Value
            End Set
        End Property

        Public Property EffectiveDate() As Date
            Get
                Return _EffectiveDate
            End Get
            Set(ByVal Value As Date)
                _EffectiveDate = Value
            End Set
        End Property

        Public Property PayType() As String
            Get
                Return _PayType
            End Get
            Set(ByVal Value As String)
                _PayType = Value
            End Set
        End Property

        Public Property EditFlag() As String
            Get
                Return _EditFlag
            End Get
            Set(ByVal Value As String)
                _EditFlag = Value
            End Set
        End Property

        Public Property SupervisorPositionNumber() As Int32
            Get
                Return _SupervisorPositionNumber
            End Get
            Set(ByVal Value As Int32)
                _SupervisorPositionNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Read-only: only GetData and ValidateSupervisorName change it, and setting
        ''' SupervisorPositionNumber does not refresh it.
        ''' </summary>
        Public ReadOnly Property SupervisorName() As String
            Get
                Return _SupervisorName
            End Get
        End Property

    End Class
End Namespace
