' Converts a fixed-width, COBOL-aligned control record to typed properties and back. Each entry
' class reads its columns from a string in FromString by moving a 1-based cursor through the text,
' and AsString rebuilds the same columns by joining the getters in the same order.
' RCAControlPRLCodeTable holds 20 PRL code entries and then 20 pseudo-code entries, and adds 20
' Y/N changed flags when it writes itself out. RCAControl works out the full record length from
' the server record size plus that table. Call FromString before reading values, because new
' objects hold only blanks or zeros.
Imports Microsoft.VisualBasic.Strings
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetRestClients
Partial Public NotInheritable Class GlobalServerCalls


    Partial Public Class RCAControlPRLCodeEntry

        ''' <summary>
        ''' Width of the user note column. FromString, the PtUserNote getter and so AsString all use
        ''' it, so changing it moves every later column in the entry.
        ''' </summary>
        Private Const _C_PTUSERNOTE_LEN As Integer = 30
        ''' <summary>
        ''' Backing fields keep exactly what the setters were given. Trimming and fitting to the
        ''' column width happen only in the getters.
        ''' </summary>
        Private _PyPseudoCode As String = ""
        Private _PtStatDedProfile1 As String = ""
        Private _PtStatDedProfile2 As String = ""
        Private _PtStatDedProfile3 As String = ""
        Private _PtStatDedProfile4 As String = ""
        Private _PtUserNote As String = ""
        Private _PtAuditId As String = ""

        ''' <summary>
        ''' The setter stores the raw value. The getter trims it and passes it through
        ''' GetFixedLengthString at width 6, so AsString can join the getters without tracking
        ''' column positions. Other fixed-width text properties below work the same way with their
        ''' own widths.
        ''' </summary>
        Public Property PyPseudoCode As String
            Get
                Return GetFixedLengthString(Trim(_PyPseudoCode), 6, " "c, True)
            End Get
            Set(value As String)
                _PyPseudoCode = value
            End Set
        End Property

        Public Property PtStatDedProfile1 As String
            Get
                Return GetFixedLengthString(Trim(_PtStatDedProfile1), 6, " "c, True)
            End Get
            Set(value As String)
                _PtStatDedProfile1 = value
            End Set
        End Property

        Public Property PtStatDedProfile2 As String
            Get
                Return GetFixedLengthString(Trim(_PtStatDedProfile2), 6, " "c, True)
            End Get
            Set(value As String)
                _PtStatDedProfile2 = value
            End Set
        End Property

        Public Property PtStatDedProfile3 As String
            Get
                Return GetFixedLengthString(Trim(_PtStatDedProfile3), 6, " "c, True)
            End Get
            Set(value As String)
                _PtStatDedProfile3 = value
            End Set
        End Property

        Public Property PtStatDedProfile4 As String
            Get
                Return GetFixedLengthString(Trim(_PtStatDedProfile4), 6, " "c, True)
            End Get
            Set(value As String)
                _PtStatDedProfile4 = value
            End Set
        End Property

        ''' <summary>
        ''' The getter uses the same width constant that FromString uses to cut the note out of the
        ''' record.
        ''' </summary>
        Public Property PtUserNote As String
            Get
                Return GetFixedLengthString(Trim(_PtUserNote), _C_PTUSERNOTE_LEN, " "c, True)
            End Get
            Set(value As String)
                _PtUserNote = value
            End Set
        End Property

        ''' <summary>
        ''' Numeric properties keep a plain Double. The 10-character text form is produced only in
        ''' AsString.
        ''' </summary>
        Public Property PtMaxPayRate As Double
            Get
                Return _PtMaxPayRate
            End Get
            Set(value As Double)
                _PtMaxPayRate = value
            End Set
        End Property

        Public Property PtMaxEarnings As Double
            Get
                Return _PtMaxEarnings
            End Get
            Set(value As Double)
                _PtMaxEarnings = value
            End Set
        End Property

        Public Property PtAuditId As String
            Get
                Return GetFixedLengthString(Trim(_PtAuditId), 4, " "c, True)
            End Get
            Set(value As String)
                _PtAuditId = value
            End Set
        End Property

        ''' <summary>
        ''' A Date property; AsString writes it as 8 characters through getCCYYMMDDStringFromDate,
        ''' and FromString reads it back with getDateFromCCYYMMDDString.
        ''' </summary>
        Public Property PtAuditDate As Date
            Get
                Return _PtAuditDate
            End Get
            Set(value As Date)
                _PtAuditDate = value
            End Set
        End Property

        Public Property PtAuditTime As Integer
            Get
                Return _PtAuditTime
            End Get
            Set(value As Integer)
                _PtAuditTime = value
            End Set
        End Property

        Public Property PtSeqNo As Integer
            Get
                Return _PtSeqNo
            End Get
            Set(value As Integer)
                _PtSeqNo = value
            End Set
        End Property

        ''' <summary>
        ''' FromString clears this flag only for non-blank input. RCAControlPRLCodeTable.AsString
        ''' reads it to write a Y or N for each entry after all the entry text.
        ''' </summary>
        Public Property Changed As Boolean
            Get
                Return _Changed
            End Get
            Set(value As Boolean)
                _Changed = value
            End Set
        End Property

        ''' <summary>
        ''' Parses one entry from its fixed-width text and returns this same instance, so calls can
        ''' be chained. The columns take 104 characters: five 6-character codes (1-30), the
        ''' 30-character note (31-60), two 10-character amounts (61-80), the 4-character audit id
        ''' (81-84), the 8-character date (85-92), the 8-character time (93-100) and the 4-character
        ''' sequence number (101-104).
        ''' </summary>
        Public Function FromString(s As String) As RCAControlPRLCodeEntry
            Dim c As Integer

            ' Nothing and short input are both padded with spaces to LENGTH, so each Mid call
            ' below reads a full column instead of a short or empty piece.
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length < LENGTH Then s = s.PadRight(LENGTH)

            ' An all-blank record leaves every property and the Changed flag as they were. An
            ' empty table slot therefore gives an entry that still holds its defaults.
            If Trim(s) <> "" Then

                c = 1
                ' A freshly loaded entry counts as unchanged, so the flag only shows edits made
                ' after parsing.
                Changed = False

                ' c is the 1-based Mid position. Each field reads its width and then moves c
                ' forward by the same amount, so the order of these lines is the column order.
                PyPseudoCode = Mid(s, c, 6) : c += 6
                PtStatDedProfile1 = Mid(s, c, 6) : c += 6
                PtStatDedProfile2 = Mid(s, c, 6) : c += 6
                PtStatDedProfile3 = Mid(s, c, 6) : c += 6
                PtStatDedProfile4 = Mid(s, c, 6) : c += 6
                PtUserNote = Mid(s, c, _C_PTUSERNOTE_LEN) : c += _C_PTUSERNOTE_LEN
                Dim PtMaxPayRate_Temp As String = Mid(s, c, 10) : c += 10
                ' The property is passed ByRef, so VB copies the parsed value back into it. If the
                ' text does not parse, TryParse gives 0, so a blank or bad amount becomes 0 and no
                ' error is raised. Parsing follows the current culture.
                Double.TryParse(PtMaxPayRate_Temp, PtMaxPayRate)
                Dim PtMaxEarnings_Temp As String = Mid(s, c, 10) : c += 10
                Double.TryParse(PtMaxEarnings_Temp, PtMaxEarnings)
                PtAuditId = Mid(s, c, 4) : c += 4
                ' The 8 characters are read as CCYYMMDD, the same form AsString writes back.
                PtAuditDate = getDateFromCCYYMMDDString(Mid(s, c, 8)) : c += 8
                Dim PtAuditTime_Temp As String = Mid(s, c, 8) : c += 8
                ' The audit time and the sequence number below parse the same way as the amounts:
                ' blank or non-numeric text becomes 0.
                Integer.TryParse(PtAuditTime_Temp, PtAuditTime)
                Dim PtSeqNo_Temp As String = Mid(s, c, 4) : c += 4
                Integer.TryParse(PtSeqNo_Temp, PtSeqNo)

            End If
            Return Me
        End Function

        ''' <summary>
        ''' Builds the entry text in the same column order that FromString reads. The width of each
        ''' column comes from the getters and from the formatting here.
        ''' </summary>
        Public Function AsString() As String
            'Convert This RCAControlPRLCodeEntry Back To String
            'S With COBOL Alignment

            Dim sb As New System.Text.StringBuilder
            ' With no pseudo code, the whole entry is written as LENGTH spaces and every other
            ' field is dropped. On the next parse that slot comes back as blank.
            If Trim(PyPseudoCode) = "" Then Return Space(LENGTH)

            sb.Append(PyPseudoCode)
            sb.Append(PtStatDedProfile1)
            sb.Append(PtStatDedProfile2)
            sb.Append(PtStatDedProfile3)
            sb.Append(PtStatDedProfile4)
            sb.Append(PtUserNote)
            Dim f As String = ""
            ' Two decimals, right-aligned in 10 characters; for example 1234.5 becomes "1234.50",
            ' which is then padded to "   1234.50". PadLeft never shortens, so a value must fit in
            ' 10 characters (up to 9999999.99) to keep the later columns in place.
            f = Format(PtMaxPayRate, "#0.00").PadLeft(10)
            sb.Append(f)
            f = "" : f = Format(PtMaxEarnings, "#0.00").PadLeft(10)
            sb.Append(f)
            sb.Append(PtAuditId)
            f = "" : f = getCCYYMMDDStringFromDate(PtAuditDate)
            sb.Append(f)
            ' The audit time and the sequence number are passed as integers with "0" fill to fill
            ' their 8- and 4-character columns, matching the widths FromString reads.
            f = "" : f = GetFixedLengthString(PtAuditTime, 8, "0"c, False)
            sb.Append(f)
            f = "" : f = GetFixedLengthString(PtSeqNo, 4, "0"c, False)
            sb.Append(f)

            Return sb.ToString

        End Function

    End Class

    ''' <summary>
    ''' Holds one pseudo-code entry: an 8-character edits field, a 1-character list type and twenty
    ''' 4-character pay types, held as separate fields.
    ''' </summary>
    Public Class RCAControlPseudoCodeEntry

        ''' <summary>
        ''' The width constants match the literal widths used in the getters and in FromString. A
        ''' change to one must be made to both.
        ''' </summary>
        Private Const _C_PCRETEDITS_LEN As Integer = 8
        Private Const _C_PCLISTTYPE_LEN As Integer = 1
        Private Const _C_PCPAYTYPE1_LEN As Integer = 4
        Private Const _C_PCPAYTYPE2_LEN As Integer = 4
        Private Const _C_PCPAYTYPE3_LEN As Integer = 4
        Private Const _C_PCPAYTYPE4_LEN As Integer = 4
        Private Const _C_PCPAYTYPE5_LEN As Integer = 4
        Private Const _C_PCPAYTYPE6_LEN As Integer = 4
        Private Const _C_PCPAYTYPE7_LEN As Integer = 4
        Private Const _C_PCPAYTYPE8_LEN As Integer = 4
        Private Const _C_PCPAYTYPE9_LEN As Integer = 4
        Private Const _C_PCPAYTYPE10_LEN As Integer = 4
        Private Const _C_PCPAYTYPE11_LEN As Integer = 4
        Private Const _C_PCPAYTYPE12_LEN As Integer = 4
        Private Const _C_PCPAYTYPE13_LEN As Integer = 4
        Private Const _C_PCPAYTYPE14_LEN As Integer = 4
        Private Const _C_PCPAYTYPE15_LEN As Integer = 4
        Private Const _C_PCPAYTYPE16_LEN As Integer = 4
        Private Const _C_PCPAYTYPE17_LEN As Integer = 4
        Private Const _C_PCPAYTYPE18_LEN As Integer = 4
        Private Const _C_PCPAYTYPE19_LEN As Integer = 4
        Private Const _C_PCPAYTYPE20_LEN As Integer = 4
        Private _PcRetEdits As String = ""
        Private _PcListType As String = ""
        Private _PcPayType1 As String = ""
        Private _PcPayType2 As String = ""
        Private _PcPayType3 As String = ""
        Private _PcPayType4 As String = ""
        Private _PcPayType5 As String = ""
        Private _PcPayType6 As String = ""
        Private _PcPayType7 As String = ""
        Private _PcPayType8 As String = ""
        Private _PcPayType9 As String = ""
        Private _PcPayType10 As String = ""
        Private _PcPayType11 As String = ""
        Private _PcPayType12 As String = ""
        Private _PcPayType13 As String = ""
        Private _PcPayType14 As String = ""
        Private _PcPayType15 As String = ""
        Private _PcPayType16 As String = ""
        Private _PcPayType17 As String = ""
        Private _PcPayType18 As String = ""
        Private _PcPayType19 As String = ""
        Private _PcPayType20 As String = ""
        ''' <summary>
        ''' 8 + 1 + 20 × 4 = 89 characters. This is a shared, writable field rather than a constant,
        ''' and RCAControlPRLCodeTable uses it to find each entry's offset.
        ''' </summary>
        Public Shared LENGTH As Integer = 89

        ''' <summary>
        ''' Every getter in this class trims the stored value and fits it to its column width, so
        ''' AsString output stays aligned.
        ''' </summary>
        Public Property PcRetEdits As String
            Get
                Return GetFixedLengthString(Trim(_PcRetEdits), 8, " "c, True)
            End Get
            Set(value As String)
                _PcRetEdits = value
            End Set
        End Property

        Public Property PcListType As String
            Get
                Return GetFixedLengthString(Trim(_PcListType), 1, " "c, True)
            End Get
            Set(value As String)
                _PcListType = value
            End Set
        End Property

        Public Property PcPayType1 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType1), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType1 = value
            End Set
        End Property

        Public Property PcPayType2 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType2), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType2 = value
            End Set
        End Property

        Public Property PcPayType3 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType3), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType3 = value
            End Set
        End Property

        Public Property PcPayType4 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType4), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType4 = value
            End Set
        End Property

        Public Property PcPayType5 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType5), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType5 = value
            End Set
        End Property

        Public Property PcPayType6 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType6), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType6 = value
            End Set
        End Property

        Public Property PcPayType7 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType7), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType7 = value
            End Set
        End Property

        Public Property PcPayType8 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType8), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType8 = value
            End Set
        End Property

        Public Property PcPayType9 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType9), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType9 = value
            End Set
        End Property

        Public Property PcPayType10 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType10), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType10 = value
            End Set
        End Property

        Public Property PcPayType11 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType11), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType11 = value
            End Set
        End Property

        Public Property PcPayType12 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType12), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType12 = value
            End Set
        End Property

        Public Property PcPayType13 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType13), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType13 = value
            End Set
        End Property

        Public Property PcPayType14 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType14), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType14 = value
            End Set
        End Property

        Public Property PcPayType15 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType15), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType15 = value
            End Set
        End Property

        Public Property PcPayType16 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType16), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType16 = value
            End Set
        End Property

        Public Property PcPayType17 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType17), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType17 = value
            End Set
        End Property

        Public Property PcPayType18 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType18), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType18 = value
            End Set
        End Property

        Public Property PcPayType19 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType19), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType19 = value
            End Set
        End Property

        Public Property PcPayType20 As String
            Get
                Return GetFixedLengthString(Trim(_PcPayType20), 4, " "c, True)
            End Get
            Set(value As String)
                _PcPayType20 = value
            End Set
        End Property

        ''' <summary>
        ''' Parses the 89 characters in column order and returns this instance. Unlike the PRL
        ''' entry, there is no changed flag to reset.
        ''' </summary>
        Public Function FromString(s As String) As RCAControlPseudoCodeEntry
            Dim c As Integer

            ' Nothing or short input is padded to 89 spaces first, so every Mid reads a full
            ' column.
            If s Is Nothing Then s = Space(LENGTH)
            If s.Length < LENGTH Then s = s.PadRight(LENGTH)

            ' Blank input leaves all properties unchanged.
            If Trim(s) <> "" Then
                c = 1

                ' Positions: edits 1-8, list type 9, then pay type n starts at 10 + 4 × (n − 1),
                ' so pay type 20 ends at 89.
                PcRetEdits = Mid(s, c, 8) : c += 8
                PcListType = Mid(s, c, 1) : c += 1
                PcPayType1 = Mid(s, c, 4) : c += 4
                PcPayType2 = Mid(s, c, 4) : c += 4
                PcPayType3 = Mid(s, c, 4) : c += 4
                PcPayType4 = Mid(s, c, 4) : c += 4
                PcPayType5 = Mid(s, c, 4) : c += 4
                PcPayType6 = Mid(s, c, 4) : c += 4
                PcPayType7 = Mid(s, c, 4) : c += 4
                PcPayType8 = Mid(s, c, 4) : c += 4
                PcPayType9 = Mid(s, c, 4) : c += 4
                PcPayType10 = Mid(s, c, 4) : c += 4
                PcPayType11 = Mid(s, c, 4) : c += 4
                PcPayType12 = Mid(s, c, 4) : c += 4
                PcPayType13 = Mid(s, c, 4) : c += 4
                PcPayType14 = Mid(s, c, 4) : c += 4
                PcPayType15 = Mid(s, c, 4) : c += 4
                PcPayType16 = Mid(s, c, 4) : c += 4
                PcPayType17 = Mid(s, c, 4) : c += 4
                PcPayType18 = Mid(s, c, 4) : c += 4
                PcPayType19 = Mid(s, c, 4) : c += 4
                ' After the last field c is 90, which is LENGTH + 1.
                PcPayType20 = Mid(s, c, 4) : c += 4
            End If

            Return Me
        End Function

        ''' <summary>
        ''' Unlike the PRL entry, there is no blank check here: all 22 columns are always written,
        ''' so a blank entry comes out as spaces through the getters.
        ''' </summary>
        Public Function AsString() As String
            'Convert This RCAControlPseudoCodeEntry Back To String
            'S With COBOL Alignment


            Dim sb As New System.Text.StringBuilder
            sb.Append(PcRetEdits)
            sb.Append(PcListType)
            sb.Append(PcPayType1)
            sb.Append(PcPayType2)
            sb.Append(PcPayType3)
            sb.Append(PcPayType4)
            sb.Append(PcPayType5)
            sb.Append(PcPayType6)
            sb.Append(PcPayType7)
            sb.Append(PcPayType8)
            sb.Append(PcPayType9)
            sb.Append(PcPayType10)
            sb.Append(PcPayType11)
            sb.Append(PcPayType12)
            sb.Append(PcPayType13)
            sb.Append(PcPayType14)
            sb.Append(PcPayType15)
            sb.Append(PcPayType16)
            sb.Append(PcPayType17)
            sb.Append(PcPayType18)
            sb.Append(PcPayType19)
            sb.Append(PcPayType20)
            Return sb.ToString

        End Function

    End Class

    ''' <summary>
    ''' Holds a fixed table of 20 PRL code entries followed by 20 pseudo-code entries. It reads and
    ''' writes them as one string, and AsString adds one changed flag per PRL entry.
    ''' </summary>
    Public Class RCAControlPRLCodeTable
        ''' <summary>
        ''' Arrays declared with upper bound 19, so valid indexes are 0 to 19. Slots stay Nothing
        ''' until FromString or a setter fills them.
        ''' </summary>
        Private _PRLCodeEntries(19) As RCAControlPRLCodeEntry
        Private _PseudoCodeEntries(19) As RCAControlPseudoCodeEntry
        Private _ServerDataType As String

        ''' <summary>
        ''' The default indexer, so table(i) reaches a PRL entry directly. An index outside 0-19
        ''' raises IndexOutOfRangeException from the array.
        ''' </summary>
        Default Public Property PRLCodeEntries(Index As Integer) As RCAControlPRLCodeEntry
            Get
                Return _PRLCodeEntries(Index)
            End Get
            Set(value As RCAControlPRLCodeEntry)
                _PRLCodeEntries(Index) = value
            End Set
        End Property

        ''' <summary>
        ''' A named indexed property for the pseudo-code array, with the same 0-19 range.
        ''' </summary>
        Public Property PseudoCodeEntry(Index As Integer) As RCAControlPseudoCodeEntry
            Get
                Return _PseudoCodeEntries(Index)
            End Get
            Set(value As RCAControlPseudoCodeEntry)
                _PseudoCodeEntries(Index) = value
            End Set
        End Property

        ''' <summary>
        ''' Cuts the string into 20 PRL slices and then 20 pseudo-code slices, parsing each into a
        ''' new entry, and returns this instance. Slices past the end of the string are empty, and
        ''' each entry pads them to blank. The trailing Y/N flags written by AsString are not read
        ''' back.
        ''' </summary>
        Public Function FromString(s As String) As RCAControlPRLCodeTable
            Dim p As RCAControlPRLCodeEntry
            Dim pc As New RCAControlPseudoCodeEntry
            Dim pLen As Integer = RCAControlPRLCodeEntry.LENGTH
            Dim pcLen As Integer = RCAControlPseudoCodeEntry.LENGTH
            ' Any exception stops the loops and is swallowed. Slots already replaced keep their
            ' new entries and the rest keep what they held, and the method still returns this
            ' instance.
            Try
                Dim fP As Integer
                For Ux = 0 To 19
                    p = New RCAControlPRLCodeEntry
                    ' PRL slot Ux starts at Ux × pLen + 1, so slot 0 starts at 1 and slot 1 starts
                    ' at pLen + 1.
                    fP = (Ux * pLen) + 1
                    p = p.FromString(Mid(s, fP, pLen))
                    _PRLCodeEntries(Ux) = p
                Next
                For uy = 0 To 19
                    pc = New RCAControlPseudoCodeEntry
                    ' The pseudo-code block starts after all 20 PRL slots; for example uy = 2
                    ' starts at 20 × pLen + 2 × 89 + 1 = 20 × pLen + 179.
                    fP = (20 * pLen) + (uy * pcLen) + 1
                    pc = pc.FromString(Mid(s, fP, pcLen))
                    _PseudoCodeEntries(uy) = pc
                Next

            Catch ex As Exception

            End Try
            Return Me
        End Function

        ''' <summary>
        ''' Writes the 20 PRL entries, then the 20 pseudo-code entries, then 20 characters of Y/N
        ''' changed flags. The result is 20 × PRL LENGTH + 20 × 89 + 20 characters, as long as each
        ''' entry writes its full length.
        ''' </summary>
        Public Function AsString() As String
            'Convert This RCAControlPRLCodeTable Back To String
            'For Storage

            Dim sb As New System.Text.StringBuilder

            Try
                Dim p As Integer
                Dim pLen As Integer = RCAControlPRLCodeEntry.LENGTH
                For ux = 0 To 19
                    ' An empty slot is written as spaces of the entry length, so later slots keep
                    ' their offsets.
                    If _PRLCodeEntries(ux) Is Nothing Then
                        sb.Append(Space(pLen))
                    Else
                        sb.Append(_PRLCodeEntries(ux).AsString)
                    End If
                Next
                ' p and T hold the length before and after the pseudo-code section and are not
                ' used in the result.
                p = sb.Length
                Dim pcLen As Integer = RCAControlPseudoCodeEntry.LENGTH
                For uy = 0 To 19
                    If _PseudoCodeEntries(uy) Is Nothing Then
                        sb.Append(Space(pcLen))
                    Else
                        sb.Append(_PseudoCodeEntries(uy).AsString)
                    End If
                Next
                Dim T As Integer = sb.Length - p
            Catch ex As Exception

            End Try

            'NOW GET ANY CHANGED FLAGS ON THE PRLCODETABLE

            Try
                ' One flag per PRL slot, in slot order: Y only when the entry exists and its
                ' Changed flag is set, N otherwise. Pseudo-code entries get no flags.
                For ux = 0 To 19
                    If _PRLCodeEntries(ux) Is Nothing Then
                        sb.Append("N")
                    ElseIf _PRLCodeEntries(ux).Changed Then
                        sb.Append("Y")
                    Else
                        sb.Append("N")
                    End If
                Next
            Catch ex As Exception

            End Try

            ' Because the sections are in separate Try blocks, a failure in the first still lets
            ' the flags be added after whatever text had already been written.
            Return sb.ToString

        End Function

    End Class

    Partial Public Class RCAControl

        Private Const _C_RCACONTROLREC_LEN_MPE As Integer = 114
        Private Const _C_RCACONTROLREC_LEN_QDBI As Integer = 120
        ''' <summary>
        ''' Column widths for the control fields. Each matches the literal width used in its getter
        ''' below.
        ''' </summary>
        Private Const _C_MR87FOUND_LEN As Integer = 1
        Private Const _C_CONTROLPOSNO_LEN As Integer = 6
        Private Const _C_CONTROLPOSNAME_LEN As Integer = 30
        Private Const _C_CONTROLJOBCODE_LEN As Integer = 6
        Private Const _C_CONTROLJCNAME_LEN As Integer = 30
        Private Const _C_CONTROLKEYCOMM1_LEN As Integer = 2
        Private Const _C_CONTROLKEYCOMM2_LEN As Integer = 2
        Private Const _C_CONTROLKEYCOMM3_LEN As Integer = 2
        Private Const _C_CONTROLKEYCOMM4_LEN As Integer = 2
        Private Const _C_CONTROLKEYCOMM5_LEN As Integer = 2
        Private Const _C_CONTROLOTHERCOMMS_LEN As Integer = 1
        ''' <summary>
        ''' The server-side record, kept whole and read and written only through the RCACONTROLRec
        ''' property. The constructor uses its type's GetSize to size the full record.
        ''' </summary>
        Private _RCACONTROLRec As RETSYS.D_RCA_CONTROL
        Private _Mr87Found As String = ""
        Private _Rfu As String = ""
        Private _ControlPosNo As String = ""
        Private _ControlPosName As String = ""
        Private _ControlJobCode As String = ""
        Private _ControlJcName As String = ""
        Private _ControlKeyComm1 As String = ""
        Private _ControlKeyComm2 As String = ""
        Private _ControlKeyComm3 As String = ""
        Private _ControlKeyComm4 As String = ""
        Private _ControlKeyComm5 As String = ""
        Private _ControlOtherComms As String = ""
        ''' <summary>
        ''' Created empty by the constructor, so all 40 slots are Nothing until the table is parsed
        ''' or filled.
        ''' </summary>
        Private _RCACONTROLPRLCodeTable As RCAControlPRLCodeTable

        ''' <summary>
        ''' Stores the server data type and works out LENGTH. LENGTH is the record size for that
        ''' type, plus 103 characters for the control fields, plus the two 20-entry blocks, plus 20
        ''' for the changed flags that RCAControlPRLCodeTable.AsString adds.
        ''' </summary>
        Public Sub New(ServerDataType As String)
            _ServerDataType = ServerDataType
            Dim pCSize As Integer = RETSYS.D_RCA_CONTROL.GetSize(_ServerDataType)
            ' 119 − 16 gives 103 characters.
            Dim pCRest As Integer = 119 - 16
            Dim ptlen As Integer = RCAControlPRLCodeEntry.LENGTH * 20
            Dim tclen As Integer = RCAControlPseudoCodeEntry.LENGTH * 20
            Dim pc_len As Integer = ptlen + tclen
            ' For example, if GetSize returned 114, LENGTH would be 114 + 103 + 20 × PRL entry
            ' length + 1780 + 20, that is 2017 plus 20 times the PRL entry length.
            LENGTH = pCSize + pCRest + pc_len + 20
            _RCACONTROLPRLCodeTable = New RCAControlPRLCodeTable
        End Sub

        ''' <summary>
        ''' Returns the length worked out in the constructor. It does not re-measure any data.
        ''' </summary>
        Public Function GetSize() As Integer
            Return LENGTH
        End Function

        ''' <summary>
        ''' Holds the server record object as given, with no trimming or width fitting, unlike the
        ''' string properties below.
        ''' </summary>
        Public Property RCACONTROLRec As RETSYS.D_RCA_CONTROL
            Get
                Return _RCACONTROLRec
            End Get
            Set(value As RETSYS.D_RCA_CONTROL)
                _RCACONTROLRec = value
            End Set
        End Property

        ''' <summary>
        ''' The string properties below follow the entry classes: the setter stores the raw value
        ''' and the getter trims it and fits it to the column width (1, 6, 30 or 2 characters).
        ''' </summary>
        Public Property Mr87Found As String
            Get
                Return GetFixedLengthString(Trim(_Mr87Found), 1, " "c, True)
            End Get
            Set(value As String)
                _Mr87Found = value
            End Set
        End Property

        Public Property Rfu As String
            Get
                Return GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
            Set(value As String)
                _Rfu = value
            End Set
        End Property

        ''' <summary>
        ''' The position number and job code are 6 characters wide; their names, just below, are 30.
        ''' </summary>
        Public Property ControlPosNo As String
            Get
                Return GetFixedLengthString(Trim(_ControlPosNo), 6, " "c, True)
            End Get
            Set(value As String)
                _ControlPosNo = value
            End Set
        End Property

        Public Property ControlPosName As String
            Get
                Return GetFixedLengthString(Trim(_ControlPosName), 30, " "c, True)
            End Get
            Set(value As String)
                _ControlPosName = value
            End Set
        End Property

        Public Property ControlJobCode As String
            Get
                Return GetFixedLengthString(Trim(_ControlJobCode), 6, " "c, True)
            End Get
            Set(value As String)
                _ControlJobCode = value
            End Set
        End Property

        Public Property ControlJcName As String
            Get
                Return GetFixedLengthString(Trim(_ControlJcName), 30, " "c, True)
            End Get
            Set(value As String)
                _ControlJcName = value
            End Set
        End Property

        ''' <summary>
        ''' Five key comment codes, each fitted to 2 characters, followed by a 1-character other
        ''' comments field.
        ''' </summary>
        Public Property ControlKeyComm1 As String
            Get
                Return GetFixedLengthString(Trim(_ControlKeyComm1), 2, " "c, True)
            End Get
            Set(value As String)
                _ControlKeyComm1 = value
            End Set
        End Property

        Public Property ControlKeyComm2 As String
            Get
                Return GetFixedLengthString(Trim(_ControlKeyComm2), 2, " "c, True)
            End Get
            Set(value As String)
                _ControlKeyComm2 = value
            End Set
        End Property

        Public Property ControlKeyComm3 As String
            Get
                Return GetFixedLengthString(Trim(_ControlKeyComm3), 2, " "c, True)
            End Get
            Set(value As String)
                _ControlKeyComm3 = value
            End Set
        End Property

        Public Property ControlKeyComm4 As String
            Get
                Return GetFixedLengthString(Trim(_ControlKeyComm4), 2, " "c, True)
            End Get
            Set(value As String)
                _ControlKeyComm4 = value
            End Set
        End Property

        Public Property ControlKeyComm5 As String
            Get
                Return GetFixedLengthString(Trim(_ControlKeyComm5), 2, " "c, True)
            End Get
            Set(value As String)
                _ControlKeyComm5 = value
            End Set
        End Property

        Public Property ControlOtherComms As String
            Get
                Return GetFixedLengthString(Trim(_ControlOtherComms), 1, " "c, True)
            End Get
            Set(value As String)
                _ControlOtherComms = value
            End Set
        End Property

        ''' <summary>
        ''' Replacing the table discards the one made in the constructor. LENGTH still assumes 20
        ''' entries of each kind.
        ''' </summary>
        Public Property RCACONTROLPRLCodeTable As RCAControlPRLCodeTable
            Get
                Return _RCACONTROLPRLCodeTable
            End Get
            Set(value As RCAControlPRLCodeTable)
                _RCACONTROLPRLCodeTable = value
            End Set
        End Property


    End Class

End Class
