' Fixed-width text records, nested in GlobalServerCalls, that are read from and written to the
' server. They cover pay codes, retirement state data, PERS and STRS cross-references, XML
' download listings and their search parameters, RetAC codes and RCA control searches. Setters
' store raw values in private fields. Getters trim each value and size it to its field width
' through CoreRoutines.GetFixedLengthString. FromString methods walk the input with a 1-based Mid
' cursor in layout order and fill the same instance. AsString methods append the getters in that
' same order. The cross-reference wrappers size their records by the server data type held in
' EntryPoint._MySocketProxy, so that proxy must exist before their AsString runs.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Partial Public NotInheritable Class GlobalServerCalls
    Partial Public Class PayCode
        ''' <summary>
        ''' Total record width: 2 characters of code, then 30 of description, then 8 of abbreviation
        ''' (2 + 30 + 8 = 40).
        ''' </summary>
        Public Const LENGTH As Integer = 40
        Private Const _C_DESCRIPTION_LEN As Integer = 30
        Private _Description As String
        Private _Abbreviation As String
        ''' <summary>
        ''' The stored value is kept untrimmed. Each read trims it and asks GetFixedLengthString for
        ''' 30 characters with a space pad, so callers always see the field at its record width.
        ''' </summary>
        Public Property Description As String
            Get
                Description = CoreRoutines.GetFixedLengthString(Trim(_Description), _C_DESCRIPTION_LEN, " "c, True)
            End Get
            Set
                _Description = Value
            End Set
        End Property
        ''' <summary>
        ''' The abbreviation occupies the last 8 characters of the record and is read back trimmed
        ''' and space-filled to 8.
        ''' </summary>
        Public Property Abbreviation As String
            Get
                Abbreviation = CoreRoutines.GetFixedLengthString(Trim(_Abbreviation), 8, " "c, True)
            End Get
            Set
                _Abbreviation = Value
            End Set
        End Property
        ''' <summary>
        ''' Fills this instance from a record and returns it, rather than building a new object, so
        ''' an existing PayCode is overwritten in place. A null input is treated as 40 blanks.
        ''' Unlike the other parsers here, only a shorter string is rejected: a longer one is
        ''' accepted, and whatever follows position 40 is ignored.
        ''' </summary>
        Public Function FromString(s As String) As PayCode
            If s Is Nothing Then s = Space(PayCode.LENGTH)
            If s.Length < PayCode.LENGTH Then
                Return Nothing
            Else
                ' Mid is 1-based, so the cursor starts at 1. For example, the description is taken
                ' from positions 3 through 32 and the abbreviation from 33 through 40.
                Dim i As Integer = 1
                ' Code is assigned the first two characters. Its getter and setter live in another
                ' part of this partial class.
                Code = Mid(s, i, 2) : i += 2
                Description = Mid(s, i, _C_DESCRIPTION_LEN) : i += _C_DESCRIPTION_LEN
                Abbreviation = Mid(s, i, 8) : i += 8
                Return Me
            End If
        End Function
    End Class
    ''' <summary>
    ''' Holds a two-character state from a 22-character block. The remaining 20 characters are kept
    ''' only as the blank RFU field.
    ''' </summary>
    Public Class RetirementStateInfo
        Public State As String
        Private RFU As String = Space(20)
        ''' <summary>
        ''' 2 characters of state plus the 20-character RFU field.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 22
        Public Sub New(str As String)
            ' A null, empty or one-character input leaves State as Nothing, and ToString then
            ' returns Nothing rather than an empty string.
            If Not String.IsNullOrEmpty(str) AndAlso
                str.Length >= 2 Then
                State = str.Substring(0, 2)
            End If
        End Sub
        Public Overrides Function ToString() As String
            Return State
        End Function
    End Class
    ''' <summary>
    ''' Wraps a D_MASTER_PERS record together with a one-character update type and exposes the
    ''' record's audit stamp as display strings.
    ''' </summary>
    Public Class DMasterPERS
        Private _UpdateType As String
        Public Sub New()
        End Sub
        Public Property UpdateType As String
            Get
                ' Unlike most getters here, this one does not trim first; the raw value is fitted
                ' to a single character with a space pad.
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_UpdateType, 1, " "c, True)
            End Get
            Set
                _UpdateType = Value
            End Set
        End Property
        Private _Value As D_MASTER_PERS
        Public Property Value As D_MASTER_PERS
            Get
                Return _Value
            End Get
            Set
                _Value = Value
            End Set
        End Property
        ''' <summary>
        ''' Formats the record's audit date through FormatTELTANORDateString with its second
        ''' argument False. It reads _Value directly, so Value must be assigned first.
        ''' </summary>
        Public ReadOnly Property RMP_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(_Value.RmpAuditDate, False)
            End Get
        End Property
        Public ReadOnly Property RMP_AUDIT_TIME_AS_TIMESTRING As String
            Get
                ' Any exception raised while converting the stored audit time is swallowed, and an
                ' empty string is shown instead.
                Try
                    Return HPTimeToStr(_Value.RmpAuditTime, True, True, "")
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Wraps a D_PERS_ID_XREF record, adding a Delete flag that changes how the record is written
    ''' out.
    ''' </summary>
    Public Class DPERSIDXREF
        Private _Value As D_PERS_ID_XREF
        Private _Delete As Boolean
        Public Sub New()
        End Sub
        Public Property Value As D_PERS_ID_XREF
            Get
                Return _Value
            End Get
            Set
                _Value = Value
            End Set
        End Property
        Public Property Delete As Boolean
            Get
                Return _Delete
            End Get
            Set
                _Delete = Value
            End Set
        End Property
        Public ReadOnly Property PXRF_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(_Value.PxrfAuditDate, False)
            End Get
        End Property
        Public ReadOnly Property PXRF_AUDIT_TIME_AS_TIMESTRING As String
            Get
                Try
                    Return HPTimeToStr(_Value.PxrfAuditTime, True, True, "")
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Produces the record text at the width the current server data type requires. When Delete
        ''' is set, or the record has no SSN, it returns a blank string of that same width. The
        ''' output length therefore never varies with the record's content, only with the data type.
        ''' </summary>
        Public Function AsString() As String
            If Delete OrElse _Value.PxrfSsn Is Nothing Then
                ' Both the blank width and the serialized form come from
                ' EntryPoint._MySocketProxy.ServerDataType. That shared proxy therefore decides
                ' the layout, and a missing proxy makes this call fail.
                Return Space(D_PERS_ID_XREF.GetSize(EntryPoint._MySocketProxy.ServerDataType))
            Else
                Return _Value.AsString(EntryPoint._MySocketProxy.ServerDataType)
            End If
        End Function
    End Class
    ''' <summary>
    ''' Same pattern as DPERSIDXREF, applied to a D_STRS_ID_XREF record: a Delete flag plus audit
    ''' stamp formatting.
    ''' </summary>
    Public Class DSTRSIDXREF
        Private _Value As D_STRS_ID_XREF
        Private _Delete As Boolean
        Public Sub New()
        End Sub
        Public Property Value As D_STRS_ID_XREF
            Get
                Return _Value
            End Get
            Set
                _Value = Value
            End Set
        End Property
        Public Property Delete As Boolean
            Get
                Return _Delete
            End Get
            Set
                _Delete = Value
            End Set
        End Property
        Public ReadOnly Property SXRF_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(_Value.SxrfAuditDate, False)
            End Get
        End Property
        Public ReadOnly Property SXRF_AUDIT_TIME_AS_TIMESTRING As String
            Get
                Try
                    Return HPTimeToStr(_Value.SxrfAuditTime, True, True, "")
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Blank-fills to the server-type width when the record is marked for deletion or has no
        ''' SSN; otherwise it defers to the record's own AsString for that type.
        ''' </summary>
        Public Function AsString() As String
            If Delete OrElse _Value.SxrfSsn Is Nothing Then
                Return Space(D_STRS_ID_XREF.GetSize(EntryPoint._MySocketProxy.ServerDataType))
            Else
                Return _Value.AsString(EntryPoint._MySocketProxy.ServerDataType)
            End If
        End Function
    End Class
    ''' <summary>
    ''' Wrapper for D_PERS_EXTRA that only adds formatted audit date and time.
    ''' </summary>
    Public Class DPERSEXTRA
        Private _Value As D_PERS_EXTRA
        Public Sub New()
        End Sub
        Public Property Value As D_PERS_EXTRA
            Get
                Return _Value
            End Get
            Set
                _Value = Value
            End Set
        End Property
        Public ReadOnly Property RPE_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(_Value.RpeAuditDate, False)
            End Get
        End Property
        Public ReadOnly Property RPE_AUDIT_TIME_AS_TIMESTRING As String
            Get
                ' A failed time conversion yields an empty string instead of propagating the
                ' exception to the caller.
                Try
                    Return HPTimeToStr(_Value.RpeAuditTime, True, True, "")
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Wrapper for D_PERS_APPT that only adds formatted audit date and time.
    ''' </summary>
    Public Class DPERSAPPT
        Private _Value As D_PERS_APPT
        Public Sub New()
        End Sub
        Public Property Value As D_PERS_APPT
            Get
                Return _Value
            End Get
            Set
                _Value = Value
            End Set
        End Property
        Public ReadOnly Property RPA_AUDIT_DATE_AS_QSSDATESTRING As String
            Get
                Return FormatTELTANORDateString(_Value.RpaAuditDate, False)
            End Get
        End Property
        Public ReadOnly Property RPA_AUDIT_TIME_AS_TIMESTRING As String
            Get
                ' Conversion errors are swallowed, so a bad stored time displays as an empty
                ' string.
                Try
                    Return HPTimeToStr(_Value.RpaAuditTime, True, True, "")
                Catch ex As Exception
                    Return ""
                End Try
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Request block for searching PERS XML files: file type, year-or-district, month and a
    ''' reserved tail, serialized by AsString.
    ''' </summary>
    Public Class PERSXMLSearchParms
        ''' <summary>
        ''' 1 + 2 + 2 + 50 = 55, which is exactly what AsString produces when every getter returns
        ''' its full width.
        ''' </summary>
        Public Const LENGTH As Integer = 55
        Private _FileType As String = ""
        Private _YrOrDi As String = ""
        Private _Mo As String = ""
        Private _Rfu As String = ""
        Private Const _C_FILETYPE_LEN As Integer = 1
        Private Const _C_YR_OR_DI_LEN As Integer = 2
        Private Const _C_MO_LEN As Integer = 2
        Private Const _C_RFU_LEN = 50
        Public Property FileType As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN, " "c, True)
            End Get
            Set
                _FileType = Value
            End Set
        End Property
        Public Property YrOrDi As String
            Get
                ' Zero-padded to two characters, so a short numeric entry is widened with '0'
                ' rather than spaces.
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_YrOrDi), _C_YR_OR_DI_LEN, "0"c, False)
            End Get
            Set
                _YrOrDi = Value
            End Set
        End Property
        Public Property Mo As String
            Get
                ' A blank month is sent as two spaces instead of going through the zero pad. This
                ' keeps "no month" distinguishable from a zero-filled value.
                If Trim(_Mo) = "" Then Return Space(_C_MO_LEN)
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Mo), _C_MO_LEN, "0"c, False)
            End Get
            Set
                _Mo = Value
            End Set
        End Property
        Public Property Rfu As String
            Get
                ' Always returns 50 spaces, whatever was assigned, so the reserved area of the
                ' request is blank.
                Return Space(_C_RFU_LEN)
            End Get
            Set
                _Rfu = Value
            End Set
        End Property
        ''' <summary>
        ''' Concatenates the fields in the fixed order file type, year-or-district, month, reserved.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileType)
            sb.Append(YrOrDi)
            sb.Append(Mo)
            sb.Append(Rfu)
            Return sb.ToString
        End Function
    End Class
    ''' <summary>
    ''' One 140-character entry in a PERS XML file listing, parsed by FromString and rebuilt by
    ''' AsString in the same field order.
    ''' </summary>
    Public Class PERSXML
        ''' <summary>
        ''' 2 + 1 + 8 + 9 + 100 + 20 = 140.
        ''' </summary>
        Public Const LENGTH As Integer = 140
        Private _FileMonth As String = ""
        Private _FileID As String = ""
        Private _Filename As String = ""
        Private _FileSize As String = ""
        Private _FileInfo As String = ""
        Private _Rfu As String = ""
        Private Const _C_FILEMONTH_LEN As Integer = 2
        Private Const _C_FILEID_LEN As Integer = 1
        Private Const _C_FILENAME_LEN As Integer = 8
        Private Const _C_FILESIZE_LEN As Integer = 9
        Private Const _C_FILEINFO_LEN As Integer = 100
        Private Const _C_RFU_LEN As Integer = 20
        Public Property FileMonth As String
            Get
                ' Only a trimmed month of exactly two characters takes the zero-pad call. Anything
                ' shorter or longer takes the space-pad call, so a one-character month is
                ' space-filled rather than zero-filled.
                If Trim(_FileMonth).Length = 2 Then
                    Return CoreRoutines.GetFixedLengthString(Trim(_FileMonth), _C_FILEMONTH_LEN, "0"c, False)
                Else
                    Return CoreRoutines.GetFixedLengthString(Trim(_FileMonth), _C_FILEMONTH_LEN, " "c, True)
                End If
            End Get
            Set
                _FileMonth = Value
            End Set
        End Property
        Public Property FileID As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileID), _C_FILEID_LEN, " "c, True)
            End Get
            Set
                _FileID = Value
            End Set
        End Property
        Public Property Filename As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Filename), _C_FILENAME_LEN, " "c, True)
            End Get
            Set
                _Filename = Value
            End Set
        End Property
        ''' <summary>
        ''' The size is zero-padded to 9 characters, so a blank size reads back filled with '0'
        ''' rather than spaces.
        ''' </summary>
        Public Property FileSize As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileSize), _C_FILESIZE_LEN, "0"c, False)
            End Get
            Set
                _FileSize = Value
            End Set
        End Property
        Public Property FileInfo As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileInfo), _C_FILEINFO_LEN, " "c, True)
            End Get
            Set
                _FileInfo = Value
            End Set
        End Property
        Public Property Rfu As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
            Set
                _Rfu = Value
            End Set
        End Property
        ''' <summary>
        ''' Requires exactly 140 characters; any other length returns Nothing and leaves this
        ''' instance unchanged. A null input becomes 140 blanks, which parses into blank text
        ''' fields.
        ''' </summary>
        Public Function FromString(s As String) As PERSXML
            If s Is Nothing Then s = Space(PERSXML.LENGTH)
            If s.Length <> PERSXML.LENGTH Then
                Return Nothing
            Else
                Dim i As Integer = 1
                ' Fields go through their setters, so the raw slices are stored and trimmed and
                ' padded again only on read.
                Me.FileMonth = Mid(s, i, _C_FILEMONTH_LEN) : i += _C_FILEMONTH_LEN
                Me.FileID = Mid(s, i, _C_FILEID_LEN) : i += _C_FILEID_LEN
                Me.Filename = Mid(s, i, _C_FILENAME_LEN) : i += _C_FILENAME_LEN
                Me.FileSize = Mid(s, i, _C_FILESIZE_LEN) : i += _C_FILESIZE_LEN
                Me.FileInfo = Mid(s, i, _C_FILEINFO_LEN) : i += _C_FILEINFO_LEN
                Me.Rfu = Mid(s, i, _C_RFU_LEN) : i += _C_RFU_LEN
                Return Me
            End If
        End Function
        ''' <summary>
        ''' Reassembles the entry in parse order. A record read by FromString therefore comes back
        ''' at 140 characters, with only trimming and padding differences.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileMonth)
            sb.Append(FileID)
            sb.Append(Filename)
            sb.Append(FileSize)
            sb.Append(FileInfo)
            sb.Append(Rfu)
            Return sb.ToString
        End Function
    End Class
    ''' <summary>
    ''' Request block for listing PERS XML downloads: a one-character mode, an eight-character name
    ''' field and a 50-character reserved tail (1 + 8 + 50 = 59).
    ''' </summary>
    Public Class GetPERSXMLDownloadsParms
        Public Const LENGTH As Integer = 59
        Private _Mode As String = ""
        Private _PERyymmX As String = ""
        Private _Rfu As String = ""
        Private Const _C_MODE_LEN As Integer = 1
        Private Const _C_PERYYMMX_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 50
        Public Property Mode As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Mode), _C_MODE_LEN, " "c, True)
            End Get
            Set
                _Mode = Value
            End Set
        End Property
        Public Property PERyymmX As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_PERyymmX), _C_PERYYMMX_LEN, " "c, True)
            End Get
            Set
                _PERyymmX = Value
            End Set
        End Property
        ''' <summary>
        ''' Unlike the search parameter classes, this reserved field echoes whatever was set,
        ''' trimmed and space-filled to 50.
        ''' </summary>
        Public Property Rfu As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
            Set
                _Rfu = Value
            End Set
        End Property
        ''' <summary>
        ''' Appends mode, name field and reserved area in that order to build the 59-character
        ''' request.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(Mode)
            sb.Append(PERyymmX)
            sb.Append(Rfu)
            Return sb.ToString
        End Function
    End Class
    ''' <summary>
    ''' Search request for PPERSCAPDL XML files with the same 55-character shape as
    ''' PERSXMLSearchParms: file type, district, type and reserved.
    ''' </summary>
    Public Class PPERSCAPDLXMLSearchParms
        Public Const LENGTH As Integer = 55
        Private _FileType As String = ""
        Private _Di As String = ""
        Private _Type As String = ""
        Private _Rfu As String = ""
        Private Const _C_FILETYPE_LEN As Integer = 1
        Private Const _C_DI_LEN As Integer = 2
        Private Const _C_TYPE_LEN As Integer = 2
        Private Const _C_RFU_LEN = 50
        Public Property FileType As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_FileType), _C_FILETYPE_LEN, " "c, True)
            End Get
            Set
                _FileType = Value
            End Set
        End Property
        Public Property Di As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Di), _C_DI_LEN, "0"c, False)
            End Get
            Set
                _Di = Value
            End Set
        End Property
        ''' <summary>
        ''' Bracketed because Type is a Visual Basic keyword. A blank value becomes two spaces;
        ''' anything else is zero-padded to two characters.
        ''' </summary>
        Public Property [Type] As String
            Get
                If Trim(_Type) = "" Then Return Space(_C_TYPE_LEN)
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Type), _C_TYPE_LEN, "0"c, False)
            End Get
            Set
                _Type = Value
            End Set
        End Property
        Public Property Rfu As String
            Get
                ' Fixed at 50 spaces, independent of the setter.
                Return Space(_C_RFU_LEN)
            End Get
            Set
                _Rfu = Value
            End Set
        End Property
        ''' <summary>
        ''' Field order is file type, district, type, reserved, giving 1 + 2 + 2 + 50 = 55
        ''' characters.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileType)
            sb.Append(Di)
            sb.Append([Type])
            sb.Append(Rfu)
            Return sb.ToString
        End Function
    End Class
    ''' <summary>
    ''' One 140-character entry in a PPERSCAPDL XML listing. The layout matches PERSXML, except that
    ''' the first field is a two-character code.
    ''' </summary>
    Public Class PPERSCAPDLXML
        Public Const LENGTH As Integer = 140
        Private _FileCode As String = ""
        Private _FileID As String = ""
        Private _Filename As String = ""
        Private _FileSize As String = ""
        Private _FileInfo As String = ""
        Private _Rfu As String = ""
        Private Const _C_FILECODE_LEN As Integer = 2
        Private Const _C_FILEID_LEN As Integer = 1
        Private Const _C_FILENAME_LEN As Integer = 8
        Private Const _C_FILESIZE_LEN As Integer = 9
        Private Const _C_FILEINFO_LEN As Integer = 100
        Private Const _C_RFU_LEN As Integer = 20
        ''' <summary>
        ''' Always space-padded, unlike PERSXML.FileMonth, which switches to a zero pad for
        ''' two-character values.
        ''' </summary>
        Public Property FileCode As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileCode), _C_FILECODE_LEN, " "c, True)
            End Get
            Set
                _FileCode = Value
            End Set
        End Property
        Public Property FileID As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileID), _C_FILEID_LEN, " "c, True)
            End Get
            Set
                _FileID = Value
            End Set
        End Property
        Public Property Filename As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Filename), _C_FILENAME_LEN, " "c, True)
            End Get
            Set
                _Filename = Value
            End Set
        End Property
        Public Property FileSize As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileSize), _C_FILESIZE_LEN, "0"c, False)
            End Get
            Set
                _FileSize = Value
            End Set
        End Property
        Public Property FileInfo As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_FileInfo), _C_FILEINFO_LEN, " "c, True)
            End Get
            Set
                _FileInfo = Value
            End Set
        End Property
        Public Property Rfu As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
            Set
                _Rfu = Value
            End Set
        End Property
        ''' <summary>
        ''' Accepts only exactly 140 characters, otherwise returns Nothing. It reads the six fields
        ''' in order from 1-based positions 1, 3, 4, 12, 21 and 121.
        ''' </summary>
        Public Function FromString(s As String) As PPERSCAPDLXML
            If s Is Nothing Then s = Space(PPERSCAPDLXML.LENGTH)
            If s.Length <> PPERSCAPDLXML.LENGTH Then
                Return Nothing
            Else
                Dim i As Integer = 1
                Me.FileCode = Mid(s, i, _C_FILECODE_LEN) : i += _C_FILECODE_LEN
                Me.FileID = Mid(s, i, _C_FILEID_LEN) : i += _C_FILEID_LEN
                Me.Filename = Mid(s, i, _C_FILENAME_LEN) : i += _C_FILENAME_LEN
                Me.FileSize = Mid(s, i, _C_FILESIZE_LEN) : i += _C_FILESIZE_LEN
                Me.FileInfo = Mid(s, i, _C_FILEINFO_LEN) : i += _C_FILEINFO_LEN
                Me.Rfu = Mid(s, i, _C_RFU_LEN) : i += _C_RFU_LEN
                Return Me
            End If
        End Function
        ''' <summary>
        ''' Writes the fields back in the order FromString reads them.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(FileCode)
            sb.Append(FileID)
            sb.Append(Filename)
            sb.Append(FileSize)
            sb.Append(FileInfo)
            sb.Append(Rfu)
            Return sb.ToString
        End Function
    End Class
    ''' <summary>
    ''' Download listing request for PPERSCAPDL files, with the same 59-character layout as
    ''' GetPERSXMLDownloadsParms.
    ''' </summary>
    Public Class GetPPERSCAPDLXMLDownloadsParms
        Public Const LENGTH As Integer = 59
        Private _Mode As String = ""
        Private _PERyymmX As String = ""
        Private _Rfu As String = ""
        Private Const _C_MODE_LEN As Integer = 1
        Private Const _C_PERYYMMX_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 50
        Public Property Mode As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Mode), _C_MODE_LEN, " "c, True)
            End Get
            Set
                _Mode = Value
            End Set
        End Property
        Public Property PERyymmX As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_PERyymmX), _C_PERYYMMX_LEN, " "c, True)
            End Get
            Set
                _PERyymmX = Value
            End Set
        End Property
        Public Property Rfu As String
            Get
                Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
            Set
                _Rfu = Value
            End Set
        End Property
        ''' <summary>
        ''' Builds mode, name field and reserved area in order.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            sb.Append(Mode)
            sb.Append(PERyymmX)
            sb.Append(Rfu)
            Return sb.ToString
        End Function
    End Class
    ''' <summary>
    ''' Two-character comment type code. Selected is kept alongside it but is not part of the record
    ''' text.
    ''' </summary>
    Public Class CommentType
        Public Const LENGTH As Integer = 2
        Const _C_CODE_LEN As Integer = 2
        Private _Code As String = ""
        Private _Selected As Boolean
        Public Property Selected As Boolean
            Get
                Selected = _Selected
            End Get
            Set
                _Selected = Value
            End Set
        End Property
        Public Property Code As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_Code), _C_CODE_LEN, " "c, True)
            End Get
            Set
                _Code = Value
            End Set
        End Property
        ''' <summary>
        ''' A null input becomes two blanks. Any length other than 2 returns Nothing.
        ''' </summary>
        Public Function FromString(s As String) As CommentType
            If s Is Nothing Then s = Space(CommentType.LENGTH)
            If s.Length <> CommentType.LENGTH Then
                Return Nothing
            Else
                Dim i As Integer = 1
                Code = Mid(s, i, _C_CODE_LEN) : i += _C_CODE_LEN
                Return Me
            End If
        End Function
    End Class
    ''' <summary>
    ''' A 36-character record of four two-character codes followed by a 28-character description (2
    ''' * 4 + 28 = 36).
    ''' </summary>
    Public Class RetAC
        Public Const LENGTH As Integer = 36
        Const _C_RETSYSCODE_LEN As Integer = 2
        Const _C_AC_LEN As Integer = 2
        Const _C_PC_LEN As Integer = 2
        Const _C_CC_LEN As Integer = 2
        Const _C_RETSTATDEDDESCRIPTION_LEN As Integer = 28
        Private _RetSysCode As String = ""
        Private _AC As String = ""
        Private _PC As String = ""
        Private _CC As String = ""
        Private _RetStatDedDescription As String = ""
        Public Property RetSysCode As String
            Get
                ' IsNumeric is applied to the untrimmed stored value. Numeric values are
                ' zero-padded to two characters. Anything else, including blanks, comes back as an
                ' empty string, so this getter can return fewer characters than the field width.
                If IsNumeric(_RetSysCode) = True Then
                    RetSysCode = CoreRoutines.GetFixedLengthString(Trim(_RetSysCode), _C_RETSYSCODE_LEN, "0"c, False)
                Else
                    RetSysCode = ""
                End If
            End Get
            Set
                _RetSysCode = Value
            End Set
        End Property
        Public Property AC As String
            Get
                If IsNumeric(_AC) = True Then
                    AC = CoreRoutines.GetFixedLengthString(Trim(_AC), _C_AC_LEN, "0"c, False)
                Else
                    AC = ""
                End If
            End Get
            Set
                _AC = Value
            End Set
        End Property
        Public Property PC As String
            Get
                If IsNumeric(_PC) = True Then
                    PC = CoreRoutines.GetFixedLengthString(Trim(_PC), _C_PC_LEN, "0"c, False)
                Else
                    PC = ""
                End If
            End Get
            Set
                _PC = Value
            End Set
        End Property
        Public Property CC As String
            Get
                If IsNumeric(_CC) = True Then
                    CC = CoreRoutines.GetFixedLengthString(Trim(_CC), _C_CC_LEN, "0"c, False)
                Else
                    CC = ""
                End If
            End Get
            Set
                _CC = Value
            End Set
        End Property
        ''' <summary>
        ''' The description is only trimmed, never padded, so its length varies with the content.
        ''' </summary>
        Public Property RetStatDedDescription As String
            Get
                Return Trim(_RetStatDedDescription)
            End Get
            Set
                _RetStatDedDescription = Value
            End Set
        End Property
        ''' <summary>
        ''' Requires exactly 36 characters. The slices are stored raw, and the numeric checks happen
        ''' later, on each read.
        ''' </summary>
        Public Function FromString(s As String) As RetAC
            If s Is Nothing Then s = Space(RetAC.LENGTH)
            If s.Length <> RetAC.LENGTH Then
                Return Nothing
            Else
                Dim i As Integer = 1
                Me.RetSysCode = Mid(s, i, _C_RETSYSCODE_LEN) : i += _C_RETSYSCODE_LEN
                Me.AC = Mid(s, i, _C_AC_LEN) : i += _C_AC_LEN
                Me.PC = Mid(s, i, _C_PC_LEN) : i += _C_PC_LEN
                Me.CC = Mid(s, i, _C_CC_LEN) : i += _C_CC_LEN
                Me.RetStatDedDescription = Mid(s, i, _C_RETSTATDEDDESCRIPTION_LEN) : i += _C_RETSTATDEDDESCRIPTION_LEN
                Return Me
            End If
        End Function
    End Class
    ''' <summary>
    ''' Search request for RCA control records: district, SSN, year, system date and job code, 3 + 9
    ''' + 4 + 8 + 6 = 30 characters.
    ''' </summary>
    Public Class RCAControlSearchParms
        Public Const LENGTH As Integer = 30
        Const _C_DISTRICT_LEN As Integer = 3
        Const _C_SSN_LEN As Integer = 9
        Const _C_YEAR_LEN As Integer = 4
        Const _C_SYSTEMDATE_LEN As Integer = 8
        Const _C_JOBCODE_LEN As Integer = 6
        Private _District As String = ""
        Private _SSN As String = ""
        Private _Year As String = ""
        Private _SystemDate As String = ""
        Private _JobCode As String = ""
        Private _ServerDataType As String
        ''' <summary>
        ''' The server data type is captured once here and consulted by AsString.
        ''' </summary>
        Public Sub New(ServerDataType As String)
            _ServerDataType = ServerDataType
        End Sub
        Public Property District As String
            Get
                ' The district is zero-padded to three characters, while the SSN below is
                ' space-padded to nine.
                Return CoreRoutines.GetFixedLengthString(Trim(_District), _C_DISTRICT_LEN, "0"c, False)
            End Get
            Set
                _District = Value
            End Set
        End Property
        Public Property SSN As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_SSN), _C_SSN_LEN, " "c, True)
            End Get
            Set
                _SSN = Value
            End Set
        End Property
        Public Property Year As String
            Get
                ' A blank year is sent as four spaces. Otherwise the stored value goes through
                ' getFullYear, and its result is used as is, without being padded here.
                If Trim(_Year) = "" Then
                    Year = Space(_C_YEAR_LEN)
                Else
                    Year = getFullYear(_Year)
                End If
            End Get
            Set
                _Year = Value
            End Set
        End Property
        Public Property SystemDate As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_SystemDate), _C_SYSTEMDATE_LEN, " "c, True)
            End Get
            Set
                _SystemDate = Value
            End Set
        End Property
        Public Property JobCode As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_JobCode), _C_JOBCODE_LEN, "0"c, False)
            End Get
            Set
                _JobCode = Value
            End Set
        End Property
        ''' <summary>
        ''' Both branches append the same five fields in the same order, so the output is currently
        ''' identical for every server data type.
        ''' </summary>
        Public Function AsString() As String
            Dim sb As New StringBuilder
            Select Case _ServerDataType
                Case "QDBI"
                    sb.Append(District)
                    sb.Append(SSN)
                    sb.Append(Year)
                    sb.Append(SystemDate)
                    sb.Append(JobCode)
                Case Else
                    sb.Append(District)
                    sb.Append(SSN)
                    sb.Append(Year)
                    sb.Append(SystemDate)
                    sb.Append(JobCode)
            End Select
            Return sb.ToString
        End Function
    End Class
    Partial Public Class RCAControlPRLCodeEntry
        Const _C_PYPSEUDOCODE_LEN As Integer = 6
        Const _C_PTSTATDEDPROFILE1_LEN As Integer = 6
        Const _C_PTSTATDEDPROFILE2_LEN As Integer = 6
        Const _C_PTSTATDEDPROFILE3_LEN As Integer = 6
        Const _C_PTSTATDEDPROFILE4_LEN As Integer = 6
        Const _C_PTMAXPAYRATE_LEN As Integer = 10
        Const _C_PTMAXEARNINGS_LEN As Integer = 10
        Const _C_PTAUDITID_LEN As Integer = 4
        Const _C_PTAUDITDATE_LEN As Integer = 8
        Const _C_PTAUDITTIME_LEN As Integer = 8
        Const _C_PTSEQNO_LEN As Integer = 4
        Private _PtMaxPayRate As Double
        Private _PtMaxEarnings As Double
        Private _PtAuditDate As Date
        Private _PtAuditTime As Integer
        Private _PtSeqNo As Integer
        Private _Changed As Boolean
        ''' <summary>
        ''' Shared rather than Const, so unlike the other LENGTH values this one is a writable field
        ''' common to all instances.
        ''' </summary>
        Public Shared LENGTH As Integer = 104
    End Class
End Class
