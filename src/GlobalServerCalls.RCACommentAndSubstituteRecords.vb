' Fixed-width text layouts for RCA control data, comments, RetirementSubstitues data and several
' request parameter blocks, each class mapping string fields onto consecutive column ranges of one
' flat string. Each FromString walks a 1-based cursor through the input with Mid, assigns each
' slice to a property and advances by that field's width. Each AsString appends the properties
' back in the same order, so the two must stay in step field for field. Property getters trim the
' stored value and pass it to GetFixedLengthString with the field's width, so each appended piece
' is sized by its width constant. Repeating blocks (comment entries, substitute records,
' other-district slots) are cut from one region and parsed by their own classes.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.RETSYS

Partial Public NotInheritable Class GlobalServerCalls

    Partial Public Class RCAControl
        ''' <summary>
        ''' Expected total width of the text handled by FromString; an input of any other length
        ''' makes FromString return Nothing instead of parsing.
        ''' </summary>
        Public LENGTH As Integer
        ''' <summary>
        ''' Width of the Rfu slice that follows the one-character Mr87Found field.
        ''' </summary>
        Private Const _C_RFU_LEN As Integer = 19
        ''' <summary>
        ''' Width of the trailing block handed whole to RCAControlPRLCodeTable.FromString; it must
        ''' match what that class reads and writes.
        ''' </summary>
        Private Const _C_CONTROLPRLCODETABLE_LEN As Integer = 3860

        ''' <summary>
        ''' Passed to D_RCA_CONTROL.GetSize, FromString and AsString, so the width of the leading
        ''' record and its encoding follow this value.
        ''' </summary>
        Private _ServerDataType As String

        ''' <summary>
        ''' Parses the input into this instance and returns Me, or Nothing on a length mismatch. A
        ''' Nothing input becomes LENGTH spaces, so it parses as a blank record rather than failing.
        ''' The layout is the D_RCA_CONTROL slice, then 103 fixed characters (1+19+6+30+6+30+5*2+1),
        ''' then the 3860-character code table.
        ''' </summary>
        Public Function FromString(ByVal s As String) As RCAControl
            Dim i As Integer

            ' Replacing Nothing with spaces lets the length check below pass.
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then
                FromString = Nothing
                Exit Function
            End If

            ' Mid is 1-based, so the cursor starts at 1, not 0.
            i = 1
            RCACONTROLRec = New D_RCA_CONTROL("")
            ' The leading record's width is not fixed here; it is asked of D_RCA_CONTROL for the
            ' current _ServerDataType, and every later offset shifts with it.
            Dim l As Integer = D_RCA_CONTROL.GetSize(_ServerDataType)
            RCACONTROLRec = RCACONTROLRec.FromString(Mid(s, i, l), _ServerDataType)
            ' Advancing by the same l keeps Mr87Found aligned whatever size GetSize reported.
            i += l
            Mr87Found = Mid(s, i, 1) : i += 1
            Rfu = Mid(s, i, _C_RFU_LEN) : i += _C_RFU_LEN
            ControlPosNo = Mid(s, i, 6) : i += 6
            ControlPosName = Mid(s, i, 30) : i += 30
            ControlJobCode = Mid(s, i, 6) : i += 6
            ControlJcName = Mid(s, i, 30) : i += 30
            ' The five two-character key comment codes sit back to back, 10 characters in total.
            ControlKeyComm1 = Mid(s, i, 2) : i += 2
            ControlKeyComm2 = Mid(s, i, 2) : i += 2
            ControlKeyComm3 = Mid(s, i, 2) : i += 2
            ControlKeyComm4 = Mid(s, i, 2) : i += 2
            ControlKeyComm5 = Mid(s, i, 2) : i += 2
            ControlOtherComms = Mid(s, i, 1) : i += 1
            ' A fresh table is created before parsing so no entries from an earlier call survive.
            RCACONTROLPRLCodeTable = New RCAControlPRLCodeTable
            RCACONTROLPRLCodeTable = RCACONTROLPRLCodeTable.FromString(Mid(s, i, _C_CONTROLPRLCODETABLE_LEN)) : i += _C_CONTROLPRLCODETABLE_LEN

            Return Me
        End Function

        ''' <summary>
        ''' Rebuilds the flat string in exactly the order FromString reads it. If any append throws,
        ''' for example because the leading record or the code table was never parsed, the exception
        ''' is caught and whatever was appended before it is returned.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New Text.StringBuilder("")

            Try
                sb.Append(RCACONTROLRec.AsString(_ServerDataType))
                sb.Append(Mr87Found)
                sb.Append(Rfu)
                sb.Append(ControlPosNo)
                sb.Append(ControlPosName)
                sb.Append(ControlJobCode)
                sb.Append(ControlJcName)
                sb.Append(ControlKeyComm1)
                sb.Append(ControlKeyComm2)
                sb.Append(ControlKeyComm3)
                sb.Append(ControlKeyComm4)
                sb.Append(ControlKeyComm5)
                sb.Append(ControlOtherComms)
                sb.Append(RCACONTROLPRLCodeTable.AsString)
            Catch ex As Exception

            End Try

            Return sb.ToString
        End Function

    End Class

    ''' <summary>
    ''' One comment line of 62 characters: type 2, text 50, date 8, sequence 2. RCAComments repeats
    ''' it 65 times.
    ''' </summary>
    Public Class RCACommentEntry
        Public Const LENGTH As Integer = 62

        Private Const _C_COMMENTTYPE_LEN As Integer = 2
        Private Const _C_COMMENT_LEN As Integer = 50
        Private Const _C_COMMENTDATE_LEN As Integer = 8
        Private Const _C_SEQNO_LEN As Integer = 2

        Private _CommentType As String = ""
        Public Property CommentType As String
            Get
                ' The type and text fields pass a space fill and True to the helper, while the
                ' date and sequence fields pass "0" and False.
                Return GetFixedLengthString(Trim(_CommentType), _C_COMMENTTYPE_LEN, Space(1), True)
            End Get
            Set(ByVal Value As String)
                _CommentType = Value
            End Set
        End Property

        Private _Comment As String = ""
        Public Property Comment As String
            Get
                Return GetFixedLengthString(Trim(_Comment), _C_COMMENT_LEN, Space(1), True)
            End Get
            Set(ByVal Value As String)
                _Comment = Value
            End Set
        End Property

        Private _CommentDate As String = ""
        Public Property CommentDate As String
            Get
                Return GetFixedLengthString(Trim(_CommentDate), _C_COMMENTDATE_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _CommentDate = Value
            End Set
        End Property

        Private _SeqNo As String = ""
        Public Property SeqNo As String
            Get
                Return GetFixedLengthString(Trim(_SeqNo), _C_SEQNO_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _SeqNo = Value
            End Set
        End Property

        ''' <summary>
        ''' Shorter input, including Nothing, is padded with spaces to 62 characters, so a blank or
        ''' partial slot still yields an entry with empty fields. Longer input is not rejected; only
        ''' its first 62 characters are read.
        ''' </summary>
        Public Function FromString(ByVal s As String) As RCACommentEntry
            Dim i As Integer

            If s Is Nothing Then s = Space(LENGTH)
            If s.Length < LENGTH Then s = s.PadRight(LENGTH)

            i = 1

            ' Offsets run 1, 3, 53, 61; the literal widths 2, 8 and 2 must stay equal to the
            ' matching _C_ constants used by the getters.
            CommentType = Mid(s, i, 2) : i += 2
            Comment = Mid(s, i, _C_COMMENT_LEN) : i += _C_COMMENT_LEN
            CommentDate = Mid(s, i, 8) : i += 8
            SeqNo = Mid(s, i, 2) : i += 2

            Return Me
        End Function

        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            ' Concatenates the four fixed-width getters, so the output is 62 characters as long as
            ' the getters return their widths, matching FromString's layout.
            sb.Append(CommentType) : sb.Append(Comment) : sb.Append(CommentDate) : sb.Append(SeqNo)

            Return sb.ToString
        End Function

    End Class

    ''' <summary>
    ''' Comment block of 4064 characters: a 34-character header (3+9+2+2+18) followed by 65
    ''' RCACommentEntry slots of 62 characters, 65*62 = 4030 matching _C_COMMENTENTRIES_LEN.
    ''' </summary>
    Public Class RCAComments
        Public Const LENGTH As Integer = 4064

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_SSN_LEN As Integer = 9
        Private Const _C_COMMENTCOUNT_LEN As Integer = 2
        Private Const _C_COMMENTTYPE_LEN As Integer = 2
        Private Const _C_COMMENTFLAGS_LEN As Integer = 18
        Private Const _C_COMMENTENTRIES_LEN As Integer = 4030

        ''' <summary>
        ''' Fills all 65 slots so Item and AsString can be used on a new instance without null
        ''' checks.
        ''' </summary>
        Public Sub New()
            For ii As Integer = 0 To 64
                _CommentEntries(ii) = New RCACommentEntry
            Next
        End Sub

        Private _Dino As String = ""
        Public Property Dino As String
            Get
                Return GetFixedLengthString(Trim(_Dino), _C_DINO_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _Dino = Value
            End Set
        End Property

        Private _Ssn As String = ""
        Public Property Ssn As String
            Get
                ' Ssn and CommentFlags use the helper's two-argument form, unlike the
                ' numeric-looking fields that pass "0" and False.
                Return GetFixedLengthString(Trim(_Ssn), _C_SSN_LEN)
            End Get
            Set(ByVal Value As String)
                _Ssn = Value
            End Set
        End Property

        Private _CommentCount As String = ""
        Public Property CommentCount As String
            Get
                ' CommentCount is only carried as text; FromString and AsString still read and
                ' write all 65 slots whatever it says.
                Return GetFixedLengthString(Trim(_CommentCount), _C_COMMENTCOUNT_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _CommentCount = Value
            End Set
        End Property

        Private _CommentType As String = ""
        Public Property CommentType As String
            Get
                Return GetFixedLengthString(Trim(_CommentType), _C_COMMENTTYPE_LEN, Space(1), True)
            End Get
            Set(ByVal Value As String)
                _CommentType = Value
            End Set
        End Property

        Private _CommentFlags As String = ""
        Public Property CommentFlags As String
            Get
                Return GetFixedLengthString(Trim(_CommentFlags), _C_COMMENTFLAGS_LEN)
            End Get
            Set(ByVal Value As String)
                _CommentFlags = Value
            End Set
        End Property

        ''' <summary>
        ''' Upper bound 64 gives 65 elements, indices 0 to 64, which the loops in New, FromString
        ''' and AsString rely on.
        ''' </summary>
        Private _CommentEntries(64) As RCACommentEntry
        ''' <summary>
        ''' Default property, so an instance can be indexed directly as comments(3); an index
        ''' outside 0 to 64 throws.
        ''' </summary>
        Default Property Item(Index As Integer) As RCACommentEntry
            Get
                Return _CommentEntries(Index)
            End Get
            Set(value As RCACommentEntry)
                _CommentEntries(Index) = value
            End Set
        End Property

        ''' <summary>
        ''' Exposes the backing array itself, so edits through it change this object, and a
        ''' replacement array of another size changes how many slots the 0-to-64 loops find.
        ''' </summary>
        Public Property CommentArray As RCACommentEntry()
            Get
                Return _CommentEntries
            End Get
            Set(value As RCACommentEntry())
                _CommentEntries = value
            End Set
        End Property


        ''' <summary>
        ''' Any length other than 4064 is padded with spaces and parsed anyway; a longer string is
        ''' not cut, so only its first 4064 characters are read.
        ''' </summary>
        Public Function FromString(ByVal s As String) As RCAComments
            Dim i As Integer

            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then s = s.PadRight(LENGTH)

            i = 1
            Dino = Mid(s, i, 3) : i += 3
            Ssn = Mid(s, i, 9) : i += 9
            CommentCount = Mid(s, i, 2) : i += 2
            CommentType = Mid(s, i, 2) : i += 2
            CommentFlags = Mid(s, i, _C_COMMENTFLAGS_LEN) : i += _C_COMMENTFLAGS_LEN

            ' Slot ii starts at 35 + ii*62; slot 0 covers characters 35 to 96 and slot 64 ends at
            ' character 4064.
            For ii As Integer = 0 To 64
                ' A new entry replaces the old one first, so nothing from a previous parse is
                ' reused.
                Item(ii) = New RCACommentEntry
                Item(ii) = Item(ii).FromString(Mid(s, i, RCACommentEntry.LENGTH)) : i += RCACommentEntry.LENGTH
            Next

            Return Me
        End Function

        ''' <summary>
        ''' Header then all 65 entries in order, mirroring FromString; unused slots still add 62
        ''' characters each so the total stays 4064.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(Dino) : sb.Append(Ssn) : sb.Append(CommentCount) : sb.Append(CommentType) : sb.Append(CommentFlags)
            For ii As Integer = 0 To 64
                sb.Append(Item(ii).AsString)
            Next

            Return sb.ToString
        End Function

    End Class

    ''' <summary>
    ''' 12-character request: a 3-character DiNo and a 9-character SSN.
    ''' </summary>
    Public Class GetRetirementSubstituesParms
        Public Const LENGTH = 12

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_SSN_LEN As Integer = 9

        Private _DiNo As String = ""
        Public Property DiNo As String
            Get
                ' DiNo passes "0" and False to the helper and SSN uses the two-argument form.
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Private _SSN As String = ""
        Public Property SSN As String
            Get
                Return GetFixedLengthString(Trim(_SSN), _C_SSN_LEN)
            End Get
            Set(ByVal Value As String)
                _SSN = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(DiNo) : sb.Append(SSN)

            Return sb.ToString
        End Function

    End Class

    ''' <summary>
    ''' One 4-character slot of the 800-character OtherDist region: DiNo of 3 plus TermFlag of 1,
    ''' giving 200 slots.
    ''' </summary>
    Public Class RetirementSubstituteOtherDist

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_TERMFLAG_LEN As Integer = 1

        Private _DiNo As String = ""
        Public Property DiNo As String
            Get
                ' A blank DiNo is returned as three spaces instead of going through the "0" fill,
                ' so an empty slot stays blank in AsString and GetOtherDistricts still treats it
                ' as empty.
                If Trim(_DiNo) = "" Then
                    Return Space(_C_DINO_LEN)
                End If
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Private _TermFlag As String = ""
        Public Property TermFlag As String
            Get
                Return GetFixedLengthString(Trim(_TermFlag), _C_TERMFLAG_LEN)
            End Get
            Set(ByVal Value As String)
                _TermFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' Shared and computed from the two width constants, so it is 4 and is usable before any
        ''' instance exists, as GetOtherDistricts does.
        ''' </summary>
        Public Shared LENGTH As Integer = _C_DINO_LEN + _C_TERMFLAG_LEN

        ''' <summary>
        ''' Unlike the comment classes, this rejects any length other than 4 by returning Nothing
        ''' instead of padding.
        ''' </summary>
        Public Function FromString(ByVal s As String) As RetirementSubstituteOtherDist
            Dim i As Integer

            If s Is Nothing Then s = Space(LENGTH)
            If s.Length <> LENGTH Then
                FromString = Nothing
                Exit Function
            End If

            i = 1
            DiNo = Mid(s, i, _C_DINO_LEN) : i += _C_DINO_LEN
            TermFlag = Mid(s, i, _C_TERMFLAG_LEN) : i += _C_TERMFLAG_LEN

            Return Me
        End Function

        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(DiNo) : sb.Append(TermFlag)

            Return sb.ToString
        End Function

    End Class

    ''' <summary>
    ''' Response layout of 880 header characters followed by 100 D_RCA_SUBS records whose width
    ''' depends on the socket proxy's ServerDataType. The header sum is 800+6+8+9+6+8+9+5*2+1+3+20 =
    ''' 880, which FromString and AsString both walk in the same order.
    ''' </summary>
    Public Class RetirementSubstitues
        ''' <summary>
        ''' Read when an instance is constructed, so the record width reflects ServerDataType at
        ''' that moment and requires EntryPoint._MySocketProxy to be set by then.
        ''' </summary>
        Private RECORDLENGTH As Integer = D_RCA_SUBS.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        Private Const HEADERLENGTH As Integer = 880

        Private Const _C_OTHERDIST_LEN As Integer = 800
        Private Const _C_DITOTALDAYS_LEN As Integer = 6
        Private Const _C_DITOTALHOURS_LEN As Integer = 8
        Private Const _C_DITOTALGROSS_LEN As Integer = 9
        Private Const _C_TOTALDAYS_LEN As Integer = 6
        Private Const _C_TOTALHOURS_LEN As Integer = 8
        Private Const _C_TOTALGROSS_LEN As Integer = 9
        Private Const _C_KEYCOMMENT1_LEN As Integer = 2
        Private Const _C_KEYCOMMENT2_LEN As Integer = 2
        Private Const _C_KEYCOMMENT3_LEN As Integer = 2
        Private Const _C_KEYCOMMENT4_LEN As Integer = 2
        Private Const _C_KEYCOMMENT5_LEN As Integer = 2
        Private Const _C_OTHERCOMMENTS_LEN As Integer = 1
        Private Const _C_COUNT_LEN As Integer = 3
        Private Const _C_RFU_LEN As Integer = 20

        ''' <summary>
        ''' Instance field initializers run top to bottom, so RECORDLENGTH must be declared above
        ''' this line and this line above LENGTH. Reordering them would compute these sizes from 0.
        ''' </summary>
        Private RECORDS_LEN As Integer = 100 * RECORDLENGTH

        Public LENGTH As Integer = HEADERLENGTH + RECORDS_LEN

        Private _OtherDist As String = ""
        Public Property OtherDist As String
            Get
                OtherDist = GetFixedLengthString(Trim(_OtherDist), _C_OTHERDIST_LEN)
            End Get
            Set(ByVal Value As String)
                _OtherDist = Value
            End Set
        End Property

        Private _DiTotalDays As String = ""
        Public Property DiTotalDays As String
            Get
                ' The total fields pass a space fill and False; Count passes "0" and False.
                DiTotalDays = GetFixedLengthString(Trim(_DiTotalDays), _C_DITOTALDAYS_LEN, Space(1), False)
            End Get
            Set(ByVal Value As String)
                _DiTotalDays = Value
            End Set
        End Property

        Private _DiTotalHours As String = ""
        Public Property DiTotalHours As String
            Get
                DiTotalHours = GetFixedLengthString(Trim(_DiTotalHours), _C_DITOTALHOURS_LEN, Space(1), False)
            End Get
            Set(ByVal Value As String)
                _DiTotalHours = Value
            End Set
        End Property

        Private _DiTotalGross As String = ""
        Public Property DiTotalGross As String
            Get
                DiTotalGross = GetFixedLengthString(Trim(_DiTotalGross), _C_DITOTALGROSS_LEN, Space(1), False)
            End Get
            Set(ByVal Value As String)
                _DiTotalGross = Value
            End Set
        End Property

        Private _TotalDays As String = ""
        Public Property TotalDays As String
            Get
                TotalDays = GetFixedLengthString(Trim(_TotalDays), _C_TOTALDAYS_LEN, Space(1), False)
            End Get
            Set(ByVal Value As String)
                _TotalDays = Value
            End Set
        End Property

        Private _TotalHours As String = ""
        Public Property TotalHours As String
            Get
                TotalHours = GetFixedLengthString(Trim(_TotalHours), _C_TOTALHOURS_LEN, Space(1), False)
            End Get
            Set(ByVal Value As String)
                _TotalHours = Value
            End Set
        End Property

        Private _TotalGross As String = ""
        Public Property TotalGross As String
            Get
                TotalGross = GetFixedLengthString(Trim(_TotalGross), _C_TOTALGROSS_LEN, Space(1), False)
            End Get
            Set(ByVal Value As String)
                _TotalGross = Value
            End Set
        End Property

        Private _KeyComment1 As String = ""
        Public Property KeyComment1 As String
            Get
                KeyComment1 = GetFixedLengthString(Trim(_KeyComment1), _C_KEYCOMMENT1_LEN)
            End Get
            Set(ByVal Value As String)
                _KeyComment1 = Value
            End Set
        End Property

        Private _KeyComment2 As String = ""
        Public Property KeyComment2 As String
            Get
                KeyComment2 = GetFixedLengthString(Trim(_KeyComment2), _C_KEYCOMMENT2_LEN)
            End Get
            Set(ByVal Value As String)
                _KeyComment2 = Value
            End Set
        End Property

        Private _KeyComment3 As String = ""
        Public Property KeyComment3 As String
            Get
                KeyComment3 = GetFixedLengthString(Trim(_KeyComment3), _C_KEYCOMMENT3_LEN)
            End Get
            Set(ByVal Value As String)
                _KeyComment3 = Value
            End Set
        End Property

        Private _KeyComment4 As String = ""
        Public Property KeyComment4 As String
            Get
                KeyComment4 = GetFixedLengthString(Trim(_KeyComment4), _C_KEYCOMMENT4_LEN)
            End Get
            Set(ByVal Value As String)
                _KeyComment4 = Value
            End Set
        End Property

        Private _KeyComment5 As String = ""
        Public Property KeyComment5 As String
            Get
                KeyComment5 = GetFixedLengthString(Trim(_KeyComment5), _C_KEYCOMMENT5_LEN)
            End Get
            Set(ByVal Value As String)
                _KeyComment5 = Value
            End Set
        End Property

        Private _OtherComments As String = ""
        Public Property OtherComments As String
            Get
                OtherComments = GetFixedLengthString(Trim(_OtherComments), _C_OTHERCOMMENTS_LEN)
            End Get
            Set(ByVal Value As String)
                _OtherComments = Value
            End Set
        End Property

        Private _Count As String = ""
        Public Property Count As String
            Get
                Count = GetFixedLengthString(Trim(_Count), _C_COUNT_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _Count = Value
            End Set
        End Property

        Private _RFU As String = ""
        Public Property RFU As String
            Get
                RFU = GetFixedLengthString(Trim(_RFU), _C_RFU_LEN)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Private _Records As String = ""
        Public Property Records As String
            Get
                Return GetFixedLengthString(Trim(_Records), RECORDS_LEN)
            End Get
            Set(ByVal Value As String)
                _Records = Value
            End Set
        End Property

        ''' <summary>
        ''' Cuts Records into RECORDLENGTH pieces and parses each non-blank piece. A blank piece
        ''' still gets an empty D_RCA_SUBS built from "", so filled slots are never Nothing. Any
        ''' exception is swallowed and the array is returned with the slots not yet reached left
        ''' Nothing.
        ''' </summary>
        Public Function GetD_RCA_SUBSRecords() As D_RCA_SUBS()
            Dim D_RCA_SUBSRec As D_RCA_SUBS
            Dim sa As String()
            ' Fixed at 100 elements (0 to 99), matching the 100*RECORDLENGTH size of Records.
            Dim ia As D_RCA_SUBS() = New D_RCA_SUBS(99) {}

            Try
                sa = SplitStringIntoFixedSizeStringArray(Records, RECORDLENGTH)
                For ii As Integer = 0 To sa.Length - 1
                    D_RCA_SUBSRec = New D_RCA_SUBS("")
                    If Trim(sa(ii)) <> "" Then
                        ' The record is parsed with the proxy's current ServerDataType, the same
                        ' value used for RECORDLENGTH.
                        D_RCA_SUBSRec = D_RCA_SUBSRec.FromString(sa(ii), EntryPoint._MySocketProxy.ServerDataType)
                    End If
                    ia(ii) = D_RCA_SUBSRec
                Next
            Catch ex As Exception
            End Try

            Return ia
        End Function

        ''' <summary>
        ''' Splits the 800-character OtherDist into 4-character slots, 800/4 = 200, matching the
        ''' 0-to-199 array. Blank slots become empty instances rather than Nothing, and errors are
        ''' swallowed like in GetD_RCA_SUBSRecords.
        ''' </summary>
        Public Function GetOtherDistricts() As RetirementSubstituteOtherDist()
            Dim ia As RetirementSubstituteOtherDist() = New RetirementSubstituteOtherDist(199) {}
            Dim RettSubOtherDistRec As RetirementSubstituteOtherDist
            Dim sa As String()

            Try
                sa = SplitStringIntoFixedSizeStringArray(OtherDist, RetirementSubstituteOtherDist.LENGTH)
                For ii As Integer = 0 To sa.Length - 1
                    RettSubOtherDistRec = New RetirementSubstituteOtherDist
                    If Trim(sa(ii)) <> "" Then
                        ' FromString returns Nothing on a piece whose length is not 4, so a slot
                        ' can still be Nothing even though the blank case is covered.
                        RettSubOtherDistRec = RettSubOtherDistRec.FromString(sa(ii))
                    End If
                    ia(ii) = RettSubOtherDistRec
                Next
            Catch ex As Exception
            End Try

            Return ia
        End Function

        ''' <summary>
        ''' Short or Nothing input is padded to LENGTH with spaces, so missing trailing records read
        ''' as blank. The cursor ends at 881 after the header and the rest goes into Records.
        ''' </summary>
        Public Function FromString(ByVal s As String) As RetirementSubstitues
            Dim i As Integer

            If s Is Nothing Then s = Space(LENGTH)
            If s.Length < LENGTH Then s = s.PadRight(LENGTH)

            i = 1
            OtherDist = Mid(s, i, _C_OTHERDIST_LEN) : i += _C_OTHERDIST_LEN
            DiTotalDays = Mid(s, i, _C_DITOTALDAYS_LEN) : i += _C_DITOTALDAYS_LEN
            DiTotalHours = Mid(s, i, _C_DITOTALHOURS_LEN) : i += _C_DITOTALHOURS_LEN
            DiTotalGross = Mid(s, i, _C_DITOTALGROSS_LEN) : i += _C_DITOTALGROSS_LEN
            TotalDays = Mid(s, i, _C_TOTALDAYS_LEN) : i += _C_TOTALDAYS_LEN
            TotalHours = Mid(s, i, _C_TOTALHOURS_LEN) : i += _C_TOTALHOURS_LEN
            TotalGross = Mid(s, i, _C_TOTALGROSS_LEN) : i += _C_TOTALGROSS_LEN
            KeyComment1 = Mid(s, i, _C_KEYCOMMENT1_LEN) : i += _C_KEYCOMMENT1_LEN
            KeyComment2 = Mid(s, i, _C_KEYCOMMENT2_LEN) : i += _C_KEYCOMMENT2_LEN
            KeyComment3 = Mid(s, i, _C_KEYCOMMENT3_LEN) : i += _C_KEYCOMMENT3_LEN
            KeyComment4 = Mid(s, i, _C_KEYCOMMENT4_LEN) : i += _C_KEYCOMMENT4_LEN
            KeyComment5 = Mid(s, i, _C_KEYCOMMENT5_LEN) : i += _C_KEYCOMMENT5_LEN
            OtherComments = Mid(s, i, _C_OTHERCOMMENTS_LEN) : i += _C_OTHERCOMMENTS_LEN
            Count = Mid(s, i, _C_COUNT_LEN) : i += _C_COUNT_LEN
            RFU = Mid(s, i, _C_RFU_LEN) : i += _C_RFU_LEN
            ' Records takes the whole remainder; individual records are only split out later by
            ' GetD_RCA_SUBSRecords and GetRecordCount.
            Records = Mid(s, i, RECORDS_LEN) : i += RECORDS_LEN

            Return Me
        End Function

        ''' <summary>
        ''' Counts non-blank RECORDLENGTH slices of Records. It does not read the Count field, so
        ''' the two can differ, for example if Count says 5 but only 3 slices hold data. Unlike
        ''' GetD_RCA_SUBSRecords, errors here are not caught.
        ''' </summary>
        Public Function GetRecordCount() As Integer
            Dim i As Integer
            Dim sa As String()

            sa = SplitStringIntoFixedSizeStringArray(Records, RECORDLENGTH)
            For ii As Integer = 0 To sa.Length - 1
                If Trim(sa(ii)) <> "" Then
                    i += 1
                End If
            Next

            Return i
        End Function

        ''' <summary>
        ''' Writes the header fields in FromString's order, then Records; the result is 880 +
        ''' 100*RECORDLENGTH characters as long as every getter returns its width.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(OtherDist) : sb.Append(DiTotalDays) : sb.Append(DiTotalHours) : sb.Append(DiTotalGross) : sb.Append(TotalDays)
            sb.Append(TotalHours) : sb.Append(TotalGross) : sb.Append(KeyComment1) : sb.Append(KeyComment2) : sb.Append(KeyComment3)
            sb.Append(KeyComment4) : sb.Append(KeyComment5) : sb.Append(OtherComments) : sb.Append(Count) : sb.Append(RFU)
            sb.Append(Records)

            Return sb.ToString
        End Function

    End Class

    ''' <summary>
    ''' Update request: a 35-character header (DiNo 3, SSN 9, Count 3, RfuFlags 20) followed by 100
    ''' D_RCA_SUBS records. Record width comes from the proxy's ServerDataType at construction, like
    ''' RetirementSubstitues.
    ''' </summary>
    Public Class UpdateRetirementSubstituesParms
        Private RECORDLENGTH As Integer = D_RCA_SUBS.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        ''' <summary>
        ''' Computed from RECORDLENGTH declared just above; it relies on top-down field
        ''' initialization, so the two lines must keep their order.
        ''' </summary>
        Public LENGTH As Integer = 35 + 100 * RECORDLENGTH

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_SSN_LEN As Integer = 9
        Private Const _C_COUNT_LEN As Integer = 3
        Private Const _C_RFUFLAGS_LEN As Integer = 20

        Private RECORDS_LEN As Integer = 100 * RECORDLENGTH

        Private _DiNo As String = ""
        Public Property DiNo As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Private _SSN As String = ""
        Public Property SSN As String
            Get
                Return GetFixedLengthString(Trim(_SSN), _C_SSN_LEN)
            End Get
            Set(ByVal Value As String)
                _SSN = Value
            End Set
        End Property

        Private _Count As String = ""
        Public Property Count As String
            Get
                Count = GetFixedLengthString(Trim(_Count), _C_COUNT_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _Count = Value
            End Set
        End Property

        Private _RfuFlags As String = ""
        Public Property RfuFlags As String
            Get
                Return GetFixedLengthString(Trim(_RfuFlags), _C_RFUFLAGS_LEN)
            End Get
            Set(ByVal Value As String)
                _RfuFlags = Value
            End Set
        End Property

        Private _Records As String = ""
        Public Property Records As String
            Get
                Return GetFixedLengthString(Trim(_Records), RECORDS_LEN)
            End Get
            Set(ByVal Value As String)
                _Records = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            ' Order DiNo, SSN, Count, RfuFlags, Records fixes the header at 35 characters before
            ' the record block.
            sb.Append(DiNo) : sb.Append(SSN) : sb.Append(Count) : sb.Append(RfuFlags) : sb.Append(Records)

            Return sb.ToString
        End Function

    End Class


    ''' <summary>
    ''' 8-character search request: a 6-character pseudocode plus a 2-character sequence that
    ''' AsString derives rather than storing.
    ''' </summary>
    Public Class M_RCA_PSEUDOCODESearchParms
        Public Const LENGTH = 8

        Private Const _C_PSEUDOCODE_LEN As Integer = 6
        Private Const _C_SEQNO_LEN As Integer = 2

        Private _Pseudocode As String = ""
        Private _SeqNo As String = ""

        Public Property Pseudocode As String
            Get
                Return GetFixedLengthString(Trim(_Pseudocode), _C_PSEUDOCODE_LEN)
            End Get
            Set(ByVal Value As String)
                _Pseudocode = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim sb As New Text.StringBuilder

            sb.Append(Pseudocode)
            ' A blank pseudocode gives 8 spaces in total; any other value gets the sequence "01",
            ' so "ABC" becomes the padded code followed by "01".
            If Trim(Pseudocode) = "" Then
                sb.Append(Space(_C_SEQNO_LEN))
            Else
                sb.Append("01")
            End If

            Return sb.ToString
        End Function

    End Class

    Partial Public Class StatDedProfileSearchParms
        Public Const LENGTH = 31

        ''' <summary>
        ''' DiNo here is 2 characters wide, unlike the 3-character DiNo of the other request
        ''' classes.
        ''' </summary>
        Private Const _C_DINO_LEN As Integer = 2
        Private Const _C_YRNO_LEN As Integer = 2
        Private Const _C_SENDALL_LEN As Integer = 1
        Private Const _C_STADEDPROF_LEN As Integer = 6
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Public Property DiNo As String
            Get
                ' Like the other DiNo fields it passes "0" and False to the helper, but at this
                ' narrower width.
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0", False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Private _YrNo As String = ""
        Public Property YrNo As String
            Get
                Return GetFixedLengthString(Trim(_YrNo), _C_YRNO_LEN)
            End Get
            Set(ByVal Value As String)
                _YrNo = Value
            End Set
        End Property

        Private _SendAll As String = ""
        Public Property SendAll As String
            Get
                Return GetFixedLengthString(Trim(_SendAll), _C_SENDALL_LEN)
            End Get
            Set(ByVal Value As String)
                _SendAll = Value
            End Set
        End Property

        Private _StaDedProf As String = ""
        Public Property StaDedProf As String
            Get
                Return GetFixedLengthString(Trim(_StaDedProf), _C_STADEDPROF_LEN)
            End Get
            Set(ByVal Value As String)
                _StaDedProf = Value
            End Set
        End Property

        Private _RFU As String = ""

    End Class

End Class
