' Maps fixed-width server records to and from objects, cutting each string at fixed column offsets
' into fields or DataTable rows, or building a padded request string. USERSEC_EIDEFXX loads its
' EID definitions once, in its shared constructor, into a shared dictionary keyed by ID. EIDTable
' turns each definition into an EIDRow paired with an access spec. Assigning an EIDCodeValueTable,
' parsed from 70-character records, to ValueTable links each row to its current code value. Each
' row derives its display text, audit text, action text and edit mode from that value together
' with its definition and access.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases

Partial Public NotInheritable Class GlobalServerCalls

    Partial Public Class StatDedProfileSearchParms

        ''' <summary>
        ''' Reserved For Future Use
        ''' </summary>
        Public Property RFU As String
            Get
                ' Stores whatever was set, but the getter returns the trimmed value passed through
                ' GetFixedLengthString with width _C_RFU_LEN and a space filler, so AsString
                ' always gets this field at its fixed width.
                Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, CChar(" "), True)
            End Get
            Set(ByVal value As String)
                _RFU = value
            End Set
        End Property

        ''' <summary>
        ''' Takes Data And Converts To String
        ''' </summary>
        Public Function AsString() As String
            ' The order of the appends defines the column layout the server expects, so reordering
            ' them changes the record.
            Dim str As New System.Text.StringBuilder

            str.Append(DiNo)
            str.Append(YrNo)
            str.Append(SendAll)
            str.Append(StaDedProf)
            str.Append(RFU)

            Return str.ToString
        End Function

    End Class

    ''' <summary>
    ''' One profile record with five fields laid end to end: 6+30+174+2+18 = 230 characters by
    ''' default. For the QDBI data type it is 6+30+227+2+18 = 283, with the whole difference in
    ''' MSPRec.
    ''' </summary>
    Public Class StatDedProfile

        ''' <summary>
        ''' An instance field rather than a constant because the ServerDataType setter rewrites it,
        ''' and FromString rejects input of any other length.
        ''' </summary>
        Public LENGTH As Integer = 230
        Private Const _C_SPNO_LEN As Integer = 6
        Private Const _C_SPNAME_LEN As Integer = 30
        ''' <summary>
        ''' Not Const because it is the only field width that changes with the server data type, and
        ''' it must stay consistent with LENGTH.
        ''' </summary>
        Private _C_MSPREC_LEN As Integer = 174
        Private Const _C_SEQ_LEN As Integer = 2
        Private Const _C_RFU_LEN As Integer = 18

        Private _SPNo As String = ""
        Private _SPName As String = ""
        Private _MSPRec As String = ""
        Private _Seq As String = ""
        Private _RFU As String = ""
        ''' <summary>
        ''' The field is public, but writing it directly leaves LENGTH and _C_MSPREC_LEN as they
        ''' were; only the property setter keeps the widths in step with the type.
        ''' </summary>
        Public _ServerDataType As String = ""


        Public Property ServerDataType() As String
            Get
                Return _ServerDataType
            End Get
            Set(ByVal Value As String)
                _ServerDataType = Value
                ' The comparison is exact and case-sensitive, so only "QDBI" selects the 283/227
                ' layout. Any other value, including Nothing or "", restores 230/174.
                If Value = "QDBI" Then
                    LENGTH = 283
                    _C_MSPREC_LEN = 227
                Else
                    LENGTH = 230
                    _C_MSPREC_LEN = 174
                End If
            End Set
        End Property

        Public Property SPNo As String
            Get
                ' Every getter in this class follows the same pattern: trim the stored text, then
                ' size it with GetFixedLengthString to that field's width using a space filler.
                Return CoreRoutines.GetFixedLengthString(Trim(_SPNo), _C_SPNO_LEN, CChar(" "), True)
            End Get
            Set(ByVal Value As String)
                _SPNo = Value
            End Set
        End Property

        Public Property SPName As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_SPName), _C_SPNAME_LEN, CChar(" "), True)
            End Get
            Set(ByVal Value As String)
                _SPName = Value
            End Set
        End Property

        Public Property MSPRec As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_MSPRec), _C_MSPREC_LEN, CChar(" "), True)
            End Get
            Set(ByVal Value As String)
                _MSPRec = Value
            End Set
        End Property

        Public Property Seq As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Seq), _C_SEQ_LEN, CChar(" "), True)
            End Get
            Set(ByVal Value As String)
                _Seq = Value
            End Set
        End Property

        Public Property RFU As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, CChar(" "), True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Public Function FromString(ByVal s As String) As StatDedProfile
            ' Nothing becomes a blank string of the current LENGTH, so it passes the length check
            ' and every field is set to spaces.
            If s Is Nothing Then s = Space(LENGTH)

            ' On a length mismatch the method returns Nothing and leaves the existing fields
            ' untouched. For example, a 230-character record read while ServerDataType is QDBI is
            ' rejected.
            If s.Length <> LENGTH Then Return Nothing

            ' Mid is 1-based. In the default layout SPNo is 1-6, SPName 7-36, MSPRec 37-210, Seq
            ' 211-212 and RFU 213-230; under QDBI, MSPRec runs 37-263 and the last two fields move
            ' up by 53.
            Dim lPos = 1
            SPNo = Mid(s, lPos, _C_SPNO_LEN) : lPos += _C_SPNO_LEN
            SPName = Mid(s, lPos, _C_SPNAME_LEN) : lPos += _C_SPNAME_LEN
            MSPRec = Mid(s, lPos, _C_MSPREC_LEN) : lPos += _C_MSPREC_LEN
            Seq = Mid(s, lPos, _C_SEQ_LEN) : lPos += _C_SEQ_LEN
            RFU = Mid(s, lPos, _C_RFU_LEN) : lPos += _C_RFU_LEN

            ' Returns this same instance, now filled, rather than a new object.
            Return Me
        End Function

        ''' <summary>
        ''' Goes through the property rather than the field so LENGTH and the MSPRec width match the
        ''' type before FromString is called.
        ''' </summary>
        Public Sub New(serverDataType As String)
            Me.ServerDataType = serverDataType
        End Sub
    End Class

    ''' <summary>
    ''' One 30-character EID definition record: ID, maximum ID length, owning district, description
    ''' and an editable flag.
    ''' </summary>
    Public Class USERSEC_EIDEF_REC
        Public ID As String
        Public MaxIDLen As Integer
        Public OwningDistrict As String
        Public Desc As String
        Public Editable As Boolean

        Public Shared ReadOnly SIZE As Integer = 30

        ''' <summary>
        ''' IDs found in this list are lowercased by ProcessSpecialCode, so they are stored and
        ''' looked up in lower case.
        ''' </summary>
        Public Shared ReadOnly SpecialCodes As String() = {"I1", "I2", "I3", "I4", "I5", "I6", "I8", "I9"}

        Public Sub New(str As String)
            If Not String.IsNullOrEmpty(str) Then
                ' Short input is space-padded to 30 so every Substring below stays in range;
                ' characters past position 30 are ignored. Null or empty input leaves every field
                ' at its default.
                If str.Length < USERSEC_EIDEF_REC.SIZE Then str = str.PadRight(USERSEC_EIDEF_REC.SIZE, CChar(" "))

                ' Offsets: ID 0-3, MaxIDLen 4-5, OwningDistrict 6-8, Desc 9-28, Editable 29. ID
                ' and the text fields keep their padding.
                ID = USERSEC_EIDEF_REC.ProcessSpecialCode(str.Substring(0, 4))
                ' A non-numeric length leaves MaxIDLen at 0, because TryParse writes 0 on failure.
                Integer.TryParse(str.Substring(4, 2), MaxIDLen)
                OwningDistrict = str.Substring(6, 3)
                Desc = str.Substring(9, 20)
                Editable = HPYesNoToBoolean(str.Substring(29, 1))
            End If
        End Sub

        Public Shared Function ProcessSpecialCode(id As String) As String
            On Error Resume Next
            If String.IsNullOrEmpty(id) Then Return id

            ' The match is made on the trimmed text, but the untrimmed text is lowercased, so "I1
            ' " becomes "i1  " with its padding kept. Every other value is returned unchanged.
            If Array.IndexOf(USERSEC_EIDEF_REC.SpecialCodes, Trim(id)) >= 0 Then id = id.ToLower

            Return id
        End Function

        Public Function IsValidForDistrict(dist As String) As Boolean
            Try
                Dim owningDist As Integer = 0
                Dim distInt As Integer = 0

                Integer.TryParse(OwningDistrict, owningDist)
                ' An owning district that is blank, non-numeric or all zeros parses to 0 and makes
                ' the definition valid for every district.
                If owningDist = 0 Then Return True

                ' Comparison is numeric, so "012" matches "12". A non-numeric dist parses to 0,
                ' which never equals a nonzero owning district.
                Integer.TryParse(dist, distInt)
                Return owningDist = distInt
            Catch ex As Exception
                'do nothing
            End Try

            Return False
        End Function

    End Class

    ''' <summary>
    ''' A process-wide catalog of EID definitions, filled once and read through shared members.
    ''' </summary>
    Public Class USERSEC_EIDEFXX
        Public Shared ReadOnly SpecialCodes As String() = {"I1", "I2", "I3", "I4", "I5", "I6", "I8", "I9"}
        ''' <summary>
        ''' Shared across every caller; the keys are the IDs exactly as parsed, with padding and any
        ''' lowercasing, and are compared case-sensitively.
        ''' </summary>
        Public Shared ItemDic As New Dictionary(Of String, USERSEC_EIDEF_REC)

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Runs once, before the first use of any shared member. It requests up to 100 slices in
        ''' order and reads two 30-character definitions from each. It stops at the first blank
        ''' reply, so any slices after a gap are never read.
        ''' </summary>
        Shared Sub New()
            Dim s As String = Nothing
            Dim row As USERSEC_EIDEF_REC = Nothing

            For i As Integer = 0 To 99
                ' Format gives two-digit slice names such as "EIDDEF07". Padding to 60 keeps both
                ' Substring calls in range when a reply is short; only the first 60 characters of
                ' a longer reply are used.
                s = TELTANORClass.ProcessRequestForUSERSEC("EIDDEF" & Format(i, "00"), 1, 70).PadRight(60, CChar(" "))
                If String.IsNullOrEmpty(Trim(s)) Then Exit For

                row = New USERSEC_EIDEF_REC(s.Substring(0, 30))
                ' Records with a blank ID are skipped, and for a duplicate ID the first definition
                ' loaded is kept.
                If row IsNot Nothing AndAlso Not String.IsNullOrEmpty(Trim(row.ID)) AndAlso _
                   Not ItemDic.ContainsKey(row.ID) Then ItemDic.Add(row.ID, row)

                row = New USERSEC_EIDEF_REC(s.Substring(30, 30))
                If row IsNot Nothing AndAlso Not String.IsNullOrEmpty(Trim(row.ID)) AndAlso _
                   Not ItemDic.ContainsKey(row.ID) Then ItemDic.Add(row.ID, row)
            Next
        End Sub

        ''' <summary>
        ''' Exact key match with no trimming or case folding, so a lookup must use the stored form,
        ''' such as "i1  " rather than "I1".
        ''' </summary>
        Public Shared Function IsIDValid(id As String) As Boolean
            If String.IsNullOrEmpty(Trim(id)) Then Return False
            If ItemDic.Count <= 0 Then Return False
            Return ItemDic.ContainsKey(id)
        End Function

        Public Shared ReadOnly Property Item(id As String) As USERSEC_EIDEF_REC
            Get
                If Not USERSEC_EIDEFXX.IsIDValid(id) Then Return Nothing

                Return USERSEC_EIDEFXX.ItemDic.Item(id)
            End Get
        End Property

        Public Shared ReadOnly Property Count() As Integer
            Get
                Return USERSEC_EIDEFXX.ItemDic.Count
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing rather than an empty array when the catalog is empty, so callers must
        ''' check for it. Each call builds a new array in the dictionary's enumeration order.
        ''' </summary>
        Public Shared ReadOnly Property ItemsArray() As USERSEC_EIDEF_REC()
            Get
                If USERSEC_EIDEFXX.Count <= 0 Then Return Nothing

                Dim iarray(USERSEC_EIDEFXX.Count - 1) As USERSEC_EIDEF_REC
                USERSEC_EIDEFXX.ItemDic.Values.CopyTo(iarray, 0)

                Return iarray
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A view of one EID: its definition and access spec decide what the user may do, and
    ''' CurrEIDCodeValue holds the code currently assigned, if any.
    ''' </summary>
    Public Class EIDRow
        Implements ICloneable

        Private _EIDDef As UserSecurityManager.USERSEC_EIDEF_REC
        Private _EIDCTLAccess As UserSecurityManager.USERSEC_EIDACCESS_SPEC
        Private _currEIDCodeValue As EIDCodeValue
        ''' <summary>
        ''' Indexes used by the properties below: 0 = no value or not editable, 1 = not permitted or
        ''' audit text unavailable, 2 = may assign, 3 = may change.
        ''' </summary>
        Private Shared ReadOnly ActionStrings As String() = {"N/A", "Unavailable", "Assign", "Change"}


        Private Sub New()

        End Sub

        Friend Sub New(ByVal eidDef As UserSecurityManager.USERSEC_EIDEF_REC, _
                       ByVal eidCTLAccess As UserSecurityManager.USERSEC_EIDACCESS_SPEC)
            Me.EIDDef = eidDef
            Me.EIDCTLAccess = eidCTLAccess
            ' Starts with a value whose CodeType is this row's ID and whose code is Nothing, so
            ' IsValueAssigned is False until a value table supplies a code.
            CurrEIDCodeValue = New EIDCodeValue(ID, Nothing)
        End Sub


        Public Property CurrEIDCodeValue As EIDCodeValue
            Get
                Return _currEIDCodeValue
            End Get
            Set(value As EIDCodeValue)
                _currEIDCodeValue = value
            End Set
        End Property

        Public ReadOnly Property AuditInfoString As String
            Get
                ' Returns Nothing when there is no value object, "N/A" when no code is assigned,
                ' and otherwise the trimmed audit ID, date and time joined by hyphens. It falls
                ' back to "Unavailable" if building that text throws.
                If CurrEIDCodeValue Is Nothing Then Return Nothing
                If Not IsValueAssigned() Then Return ActionStrings(0)

                Dim auditInfo As String = ActionStrings(1)
                Try
                    Dim str As New System.Text.StringBuilder

                    str.Append(Trim(CurrEIDCodeValue.AuditID))
                    str.Append("-")
                    str.Append(CurrEIDCodeValue.AuditDate)
                    str.Append("-")
                    str.Append(CurrEIDCodeValue.AuditTime)
                    auditInfo = str.ToString
                Catch ex As Exception
                End Try
                Return auditInfo
            End Get
        End Property


        Friend Property EIDCTLAccess As UserSecurityManager.USERSEC_EIDACCESS_SPEC
            Get
                Return _EIDCTLAccess
            End Get
            Set(value As UserSecurityManager.USERSEC_EIDACCESS_SPEC)
                _EIDCTLAccess = value
            End Set
        End Property

        Friend Property EIDDef As UserSecurityManager.USERSEC_EIDEF_REC
            Get
                Return _EIDDef
            End Get
            Private Set(value As UserSecurityManager.USERSEC_EIDEF_REC)
                _EIDDef = value
            End Set
        End Property

        Public ReadOnly Property ID As String
            Get
                If EIDDef Is Nothing Then Return Nothing
                Return EIDDef.ID
            End Get
        End Property

        Public ReadOnly Property MaxLength As Integer
            Get
                If EIDDef Is Nothing Then Return 0
                Return EIDDef.MaxIDLen
            End Get
        End Property

        Public ReadOnly Property OwningDist As String
            Get
                If EIDDef Is Nothing Then Return Nothing
                Return EIDDef.OwningDistrict
            End Get
        End Property

        Public ReadOnly Property Desc As String
            Get
                If EIDDef Is Nothing Then Return Nothing
                Return EIDDef.Desc
            End Get
        End Property

        Public ReadOnly Property Editable As Boolean
            Get
                If EIDDef Is Nothing Then Return False
                Return EIDDef.Editable
            End Get
        End Property

        ''' <summary>
        ''' Default property, so row("012") asks whether the definition applies to district "012". A
        ''' row without a definition answers False.
        ''' </summary>
        Default Public ReadOnly Property IsValidForDistrict(dist As String) As Boolean
            Get
                If EIDDef Is Nothing Then Return False
                Return EIDDef.IsValidForDistrict(dist)
            End Get
        End Property

        Friend ReadOnly Property Access() As UserSecurityManager.EIDAccess
            Get
                ' A row with no access spec is treated as NoView, the access level that masks the
                ' value in DisplayVal.
                If EIDCTLAccess Is Nothing Then Return UserSecurityManager.EIDAccess.NoView
                Return EIDCTLAccess.Access
            End Get
        End Property

        ''' <summary>
        ''' DisPlayVal is used for display
        ''' </summary>
        Public ReadOnly Property DisplayVal() As String
            Get
                ' Needs CurrEIDCodeValue to be set, as IsValueAssigned also does. An unassigned
                ' code shows "N/A". Under NoView the code is masked with "*" over its full length;
                ' every other access level shows the raw code with its padding.
                Dim str As String = CurrEIDCodeValue.EIDCode
                If Not IsValueAssigned() Then
                    str = ActionStrings(0)
                Else
                    Select Case Access
                        Case UserSecurityManager.EIDAccess.NoView  'they can see the field but it is masked
                            str = GetMaskedExpression(str, "*", str.Length, True)
                    End Select
                End If

                Return str
            End Get
        End Property

        Public ReadOnly Property ActionString As String
            Get
                ' Not editable gives "N/A". An assigned code gives "Change" under ChangeOnly or
                ' AssignAndChange, otherwise "Unavailable". An unassigned code gives "Assign"
                ' under AssignOnly or AssignAndChange, otherwise "Unavailable".
                Dim iaction As Integer = 0
                If Not Editable Then
                    iaction = 0
                ElseIf IsValueAssigned() Then
                    If Access = UserSecurityManager.EIDAccess.ChangeOnly OrElse _
                       Access = UserSecurityManager.EIDAccess.AssignAndChange Then
                        iaction = 3
                    Else
                        iaction = 1
                    End If
                Else
                    If Access = UserSecurityManager.EIDAccess.AssignOnly OrElse _
                        Access = UserSecurityManager.EIDAccess.AssignAndChange Then
                        iaction = 2
                    Else
                        iaction = 1
                    End If
                End If

                Return ActionStrings(iaction)
            End Get
        End Property

        Public ReadOnly Property EditMode() As TELTANOREnumerations.DATA_FORM_MODE
            Get
                ' Follows the same decision table as ActionString: "Change" maps to UPDATE_MODE,
                ' "Assign" to ADD_MODE and every other case to READ_ONLY_MODE, so a change to one
                ' property needs the same change in the other.
                Dim mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY_MODE

                If Not Editable Then
                ElseIf IsValueAssigned() Then
                    If Access = UserSecurityManager.EIDAccess.ChangeOnly OrElse _
                       Access = UserSecurityManager.EIDAccess.AssignAndChange Then mode = TELTANOREnumerations.DATA_FORM_MODE.UPDATE_MODE
                Else
                    If Access = UserSecurityManager.EIDAccess.AssignOnly OrElse _
                       Access = UserSecurityManager.EIDAccess.AssignAndChange Then mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
                End If

                Return mode

            End Get
        End Property


        ''' <summary>
        ''' A code counts as assigned only if it parses as a number greater than zero. "   123"
        ''' counts because surrounding spaces are accepted by the parse, while "000000" and "AB12"
        ''' do not.
        ''' </summary>
        Public Function IsValueAssigned() As Boolean
            If String.IsNullOrEmpty(Trim(CurrEIDCodeValue.EIDCode)) Then Return False

            Dim d As Double = 0
            Double.TryParse(CurrEIDCodeValue.EIDCode, d)

            Return d > 0
        End Function

        Public Overrides Function ToString() As String
            ' Joins the district and the ID without trimming, for example "012" and "ABCD" give
            ' "012.ABCD".
            Return OwningDist & "." & ID
        End Function

        ''' <summary>
        ''' The copy shares the definition and access spec objects but gets its own copy of the
        ''' current value, so editing its code leaves the original row unchanged. It requires
        ''' CurrEIDCodeValue to be set.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim er As New EIDRow(EIDDef, EIDCTLAccess)
            er.CurrEIDCodeValue = CurrEIDCodeValue.Clone()

            Return er
        End Function

    End Class

    ''' <summary>
    ''' Holds one EIDRow per loaded definition, plus the value table whose entries are linked to
    ''' those rows.
    ''' </summary>
    Public Class EIDTable
        Implements ICloneable

        Private _valueTable As EIDCodeValueTable
        Private _rows As EIDRow()

        '------------- Constructors ---------------------
        Public Sub New()
            Try
                ' Touching Count triggers the one-time catalog load. An empty catalog leaves Rows
                ' as Nothing and RowCount as 0.
                If UserSecurityManager.USERSEC_EIDEFXX.Count <= 0 Then Return

                Dim eidDef As UserSecurityManager.USERSEC_EIDEF_REC = Nothing
                Dim eidCTLAccess As UserSecurityManager.USERSEC_EIDACCESS_SPEC = Nothing

                Dim j As Integer = 0
                For Each eidDef In UserSecurityManager.USERSEC_EIDEFXX.ItemsArray
                    ' The access spec is looked up by the definition's ID; a missing spec leaves
                    ' the row at NoView access.
                    eidCTLAccess = UserSecurityManager.USERSEC_EIDCTL.Item(eidDef.ID)
                    Dim tmpRow As New EIDRow(eidDef, eidCTLAccess)
                    ' The array grows by one slot per definition. If an exception occurs, the rows
                    ' built up to that point remain.
                    ReDim Preserve Rows(j)
                    Rows(j) = tmpRow
                    j += 1
                Next
            Catch ex As Exception
                'do nothing
            End Try
        End Sub

        Public Property Rows As EIDRow()
            Get
                Return _rows
            End Get
            Set(value As EIDRow())
                _rows = value
            End Set
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                If Rows Is Nothing Then Return 0
                Return Rows.Length
            End Get
        End Property

        Public Property ValueTable As EIDCodeValueTable
            Get
                Return _valueTable
            End Get
            Set(value As EIDCodeValueTable)
                _valueTable = value

                ' Every assignment relinks all rows, including assigning Nothing, which leaves
                ' each row with a cleared code.
                UpdateEIDCodeValues()
            End Set
        End Property

        Public Sub ClearEIDCodeValues()
            On Error Resume Next
            ' Rows holding no value object are skipped. Rows that do hold one keep their CodeType
            ' and audit fields; only the code is blanked.
            If RowCount <= 0 Then Return

            For Each row In Rows

                If row.CurrEIDCodeValue Is Nothing Then
                    Continue For
                End If

                ' After UpdateEIDCodeValues, rows hold the value table's own EIDCodeValue objects,
                ' not copies, so each row takes its own copy before its code is cleared, leaving
                ' the previously assigned ValueTable intact.
                row.CurrEIDCodeValue = row.CurrEIDCodeValue.Clone()
                row.CurrEIDCodeValue.EIDCode = Nothing
            Next
        End Sub

        Private Sub UpdateEIDCodeValues()
            ' Clearing first ensures that a row whose ID is missing from the new table does not
            ' keep a code from the previous one.
            ClearEIDCodeValues()

            If RowCount <= 0 Then Return
            If ValueTable Is Nothing Then Return
            If ValueTable.Count <= 0 Then Return

            For Each row In Rows
                If ValueTable.IsIDValid(row.ID) Then
                    ' Matching is by exact string between the row's ID and the table's CodeType
                    ' keys, both untrimmed 4-character slices, so their padding must agree.
                    row.CurrEIDCodeValue = ValueTable.Item(row.ID)
                End If
            Next
        End Sub

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' A shallow copy: the clone shares the same Rows array, and so the same EIDRow
            ' objects, and the same ValueTable as the original.
            Return Me.MemberwiseClone()

        End Function
    End Class

    ''' <summary>
    ''' Builds a 36-character request: 3 for the district, 9 for the SSN, 4 for the EID type code
    ''' and 20 reserved characters.
    ''' </summary>
    Public Class GetEMPIDRequest
        Private _dist As String

        Private _SSN As String
        Private _EIDTypeCode As String
        ''' <summary>
        ''' Twenty spaces with a private setter, so the last 20 characters of the request are always
        ''' blank.
        ''' </summary>
        Private _RFU As String = Space(20)

        Public Shared ReadOnly SIZE As Integer = 36


        Public Sub New(ByVal dist As String, ByVal ssn As String, ByVal eidTypeCode As String)
            Me.Dist = dist
            Me.SSN = ssn
            Me.EIDTypeCode = eidTypeCode
        End Sub

        Public Overrides Function ToString() As String
            Dim str As New System.Text.StringBuilder(SIZE)

            ' If formatting a field throws, the text built so far is returned, shorter than SIZE.
            Try
                With str
                    ' The district uses "0" as filler and False as the last argument, while the
                    ' other fields use a space and True.
                    .Append(CoreRoutines.GetFixedLengthString(Dist, 3, CChar("0"), False))
                    .Append(CoreRoutines.GetFixedLengthString(SSN, 9, CChar(" "), True))
                    .Append(CoreRoutines.GetFixedLengthString(EIDTypeCode, 4, CChar(" "), True))
                    .Append(RFU)
                End With
            Catch ex As Exception
                'do nothing
            End Try

            Return str.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal Value As String)
                _dist = Value
            End Set
        End Property

        Public Property EIDTypeCode As String
            Get
                Return _EIDTypeCode
            End Get
            Set(ByVal Value As String)
                _EIDTypeCode = Value
            End Set
        End Property

        Public Property RFU As String
            Get
                Return _RFU
            End Get
            Private Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Public Property SSN As String
            Get
                Return _SSN
            End Get
            Set(ByVal Value As String)
                _SSN = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One 70-character code-value record for one EID type, with audit details of the last change.
    ''' </summary>
    Public Class EIDCodeValue
        Implements ICloneable
        Public CodeType As String
        Public EIDCode As String
        Public AuditDate As String
        Public AuditID As String
        Public AuditTime As String
        Public Shared ReadOnly SIZE As Integer = 70
        Public Shared ReadOnly RFU As String = Space(20)


        Public Sub New(codeType As String, eidCode As String)
            Me.CodeType = codeType
            Me.EIDCode = eidCode
        End Sub

        Public Shared Function Parse(str As String) As EIDCodeValue
            Dim ecv As EIDCodeValue = New EIDCodeValue(Nothing, Nothing)

            Try
                ' The input is first sized to 70 characters. Offsets: CodeType 0-3, EIDCode 4-23,
                ' AuditDate 24-33, AuditID 34-41, AuditTime 42-49; characters 50-69 are not read.
                str = CoreRoutines.GetFixedLengthString(str, SIZE, CChar(" "), True)

                ecv.CodeType = str.Substring(0, 4)
                ecv.EIDCode = str.Substring(4, 20)
                ecv.AuditDate = str.Substring(24, 10)
                ecv.AuditID = str.Substring(34, 8)
                ecv.AuditTime = str.Substring(42, 8)
            Catch ex As Exception
                ' On any failure Nothing is returned, and EIDCodeValueTable.Parse skips such
                ' records.
                ecv = Nothing
            End Try

            Return ecv
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' Every field is a string, so the memberwise copy can be changed without affecting the
            ' original.
            Return Me.MemberwiseClone()
        End Function
    End Class

    ''' <summary>
    ''' Code values keyed by their untrimmed CodeType, filled by Parse and looked up by EIDTable
    ''' through Item.
    ''' </summary>
    Public Class EIDCodeValueTable
        Implements ICloneable
        Public ItemDic As New Dictionary(Of String, EIDCodeValue)

        Public Function IsIDValid(id As String) As Boolean
            If String.IsNullOrEmpty(Trim(id)) Then Return False
            If ItemDic.Count <= 0 Then Return False
            Return ItemDic.ContainsKey(id)
        End Function

        Default Public ReadOnly Property Item(ByVal id As String) As EIDCodeValue
            Get
                ' Returns Nothing for a blank or unknown ID instead of throwing, so callers can
                ' test the result.
                If Not IsIDValid(id) Then Return Nothing
                Return ItemDic.Item(id)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return ItemDic.Count
            End Get
        End Property

        Public ReadOnly Property ItemsArray() As EIDCodeValue()
            Get
                If Count <= 0 Then Return Nothing

                Dim iarray(Count - 1) As EIDCodeValue
                ItemDic.Values.CopyTo(iarray, 0)

                Return iarray
            End Get
        End Property

        Public Sub Parse(str As String())
            If str Is Nothing Then Exit Sub
            ' SplitRecords receives the server strings and the 70-character record size. If the
            ' input or its result is Nothing, the method exits and leaves the existing entries in
            ' place.
            str = SplitRecords(str, EIDCodeValue.SIZE)
            If str Is Nothing Then Exit Sub

            ' Clearing happens only once input is known to be present, so a reparse replaces the
            ' contents rather than merging with them.
            ItemDic.Clear()

            For Each s1 In str
                Dim ecv As EIDCodeValue = EIDCodeValue.Parse(s1)
                ' For a duplicate CodeType the first record wins.
                If ecv IsNot Nothing AndAlso Not ItemDic.ContainsKey(ecv.CodeType) Then ItemDic.Add(ecv.CodeType, ecv)
            Next

        End Sub

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' Shallow copy: the clone and the original share one ItemDic, so adding to or removing
            ' from either affects both.
            Return Me.MemberwiseClone()
        End Function
    End Class

    ''' <summary>
    ''' Used in error processing (DelRec)
    ''' </summary>
    Public Class DelRecData
        Public DBError As String = ""
        ''' <summary>
        ''' Holds all data, with each record on its own line
        ''' </summary>
        Public RecordData As String = Nothing

        ''' <summary>
        ''' Fill The Data From String Data Passed From Server
        ''' </summary>
        ''' <param name="holdString">Data That Needs to Be Filled</param>
        ''' <remarks>Fills Data From String</remarks>
        Public Sub FromString(ByVal holdString As String)
            Try
                ' The first call sets RecordData to the trimmed line, and later calls append a
                ' newline and the next trimmed line. A Nothing argument throws on Trim, and the
                ' exception is caught and ignored.
                If IsNothing(RecordData) Then
                    RecordData = holdString.Trim
                Else
                    RecordData &= vbNewLine
                    RecordData &= holdString.Trim
                End If
            Catch ex As Exception
                'do nothing
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' A DataTable of type records parsed from server lines, with a lookup of category by type
    ''' code.
    ''' </summary>
    Public Class PERSSCTypeData
#Region "Variables And Properties"
        ''' <summary>
        ''' Holds any error that my have happend during update of the record
        ''' </summary>
        Public DBError As String = ""

        ''' <summary>
        ''' Datatable Holding The Record data
        ''' </summary>
        Public RecordData As DataTable


#End Region

#Region "To Recieve Internal Requests"

        ''' <summary>
        ''' Constractor needed for xml serialisation
        ''' </summary>
        Public Sub New()
            ' Every column is String, so the parsed substrings are stored as text exactly as cut.
            Try
                DBError = ""
                Try
                    Me.RecordData = New DataTable


                    Dim column As DataColumn
                    column = New DataColumn()
                    column.ColumnName = "TypeCode"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "TypeDescription"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "TypeAbbreviation"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "CategoryCode"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "TypeActualCode"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "UseFlag"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "MiscFlags"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "UseSourceFlag"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "DisplayValue"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    column = New DataColumn()
                    column.ColumnName = "UnselectableValue"
                    column.DataType = Type.GetType("System.String")
                    RecordData.Columns.Add(column)

                    Dim rowV As DataRow

                    ' The table always begins with one row of empty strings, so a lookup for
                    ' TypeCode "" finds that row and returns "".
                    rowV = Me.RecordData.NewRow()
                    rowV.Item("TypeCode") = ""
                    rowV.Item("TypeDescription") = ""
                    rowV.Item("TypeAbbreviation") = ""
                    rowV.Item("CategoryCode") = ""
                    rowV.Item("TypeActualCode") = ""
                    rowV.Item("UseFlag") = ""
                    rowV.Item("MiscFlags") = ""
                    rowV.Item("UseSourceFlag") = ""
                    rowV.Item("DisplayValue") = ""
                    rowV.Item("UnselectableValue") = ""


                    Me.RecordData.Rows.Add(rowV)
                    Me.RecordData.AcceptChanges()
                Catch ex As Exception
                    'do nothing
                End Try

            Catch ex As Exception
                'do nothing
            End Try

        End Sub


        Public Function GetCategory(holdType As String) As String
            Dim strReturn As String = ""
            Try
                Dim str1 As String
                Dim sdrows() As DataRow

                ' Single quotes are doubled for the Select filter, so O'X becomes 'O''X'. The
                ' match is exact against the untrimmed 4-character TypeCode.
                str1 = "TypeCode= " & "'" & Replace(holdType, "'", "''") & "'"

                sdrows = Me.RecordData.Select(str1)

                If sdrows.Length > 0 Then
                    strReturn = sdrows(0)("CategoryCode").ToString()
                End If
            Catch ex As Exception
                'do nothing
            End Try
            Return strReturn
        End Function

        ''' <summary>
        ''' Fill The Data From String Data Passed From Server
        ''' </summary>
        ''' <param name="holdString">Data That Needs to Be Filled</param>
        ''' <remarks>Fills Data From String</remarks>
        Public Sub FromString(ByVal holdString As String)
            Dim nrow As DataRow

            Try
                nrow = Me.RecordData.NewRow
                ' 1-based layout: TypeCode 1-4, TypeDescription 5-64, TypeAbbreviation 65-80,
                ' CategoryCode 81-84, TypeActualCode 85-88, UseFlag 89, MiscFlags 90-98,
                ' UseSourceFlag 99. Input shorter than 99 characters yields short or empty fields.
                nrow.Item("TypeCode") = Mid(holdString, 1, 4)
                nrow.Item("TypeDescription") = Mid(holdString, 5, 60)
                nrow.Item("TypeAbbreviation") = Mid(holdString, 65, 16)
                nrow.Item("CategoryCode") = Mid(holdString, 81, 4)
                nrow.Item("TypeActualCode") = Mid(holdString, 85, 4)
                nrow.Item("UseFlag") = Mid(holdString, 89, 1)
                nrow.Item("MiscFlags") = Mid(holdString, 90, 9)
                nrow.Item("UseSourceFlag") = Mid(holdString, 99, 1)
                ' Combines the code and the untrimmed description, for example "ABCD - " followed
                ' by the description text.
                nrow.Item("DisplayValue") = Mid(holdString, 1, 4) & " - " & Mid(holdString, 5, 60)
                nrow.Item("UnselectableValue") = ""

                Me.RecordData.Rows.Add(nrow)
            Catch ex As Exception
                'do nothing
            Finally
                ' In Finally, so pending changes are accepted even when the row could not be
                ' added.
                Me.RecordData.AcceptChanges()
            End Try
        End Sub
#End Region

    End Class

    Partial Public Class SCTypeData
#Region "Variables And Properties"
        ''' <summary>
        ''' Holds any error that my have happend during update of the record
        ''' </summary>
        Public DBError As String = ""
        ''' <summary>
        ''' Holds dataslice to be passed to server for retrieval
        ''' </summary>
        Public TypeCode As String = ""
        ''' <summary>
        ''' Holds dataslice to be passed to server for retrieval
        ''' </summary>
        Public CheckForRecord As Boolean = False
        ''' <summary>
        ''' Datatable Holding The Masterfile data
        ''' </summary>
        Public MasterfileData As DataTable = Nothing


        ''' <summary>
        ''' Counter used by GetNextSeqNum; it starts at 0 and only increases.
        ''' </summary>
        Public HighestSeqNum As Integer = 0
        Public RecordToUpdate As RETSYS.M_PERS_SC_TYPE = Nothing
#End Region

#Region "To Send Data To Server"
        ''' <summary>
        ''' Convert Data Into String And Pass To Server
        ''' </summary>
        ''' <returns>String That Will Be Sent To Server</returns>
        ''' <remarks>Passing Data To Server</remarks>
        Public Overrides Function ToString() As String
            ' A 25-character request: TypeCode fills columns 1-4, cut to 4 by the Mid statement;
            ' column 5 is "Y" when CheckForRecord is set; the rest are spaces.
            Dim recString As String = Space(25)
            If TypeCode.Trim() <> "" Then
                Mid(recString, 1, 4) = TypeCode.PadRight(4, CChar(" "))
            End If
            If CheckForRecord Then
                Mid(recString, 5, 1) = "Y"
            End If
            Return recString
        End Function


        ''' <summary>
        ''' Increments before formatting, so 0 gives "01" and 9 gives "10". PadLeft never truncates,
        ''' so 99 gives "100", a three-character result.
        ''' </summary>
        Public Function GetNextSeqNum() As String
            HighestSeqNum += 1
            Return HighestSeqNum.ToString.PadLeft(2, CChar("0"))
        End Function

#End Region

    End Class

End Class
