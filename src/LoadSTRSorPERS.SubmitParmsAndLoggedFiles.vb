' Builds the request data for a STRS or PERS load. SubmitParms holds a district, year, site,
' stream file, reporting period and a fixed list of fifty CheckPayrollFile slots. It turns them
' into the fixed-width strings sent to the server for the file check (FileInfo), the job
' submission (SubmitInfo) and the two log calls (LogInfo). Each of those strings walks slots 0 to
' 49 and skips blank names, so the slot array must exist before any of them is read. LoggedFiles
' is one fixed-width log record, parsed by FromString and written back by AsString in the same
' 73-column layout.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Logging
Imports TELTANORSystem.Databases.RETSYS

Partial Public Class LoadSTRSorPERS
    ''' <summary>
    ''' The numeric values matter: LogInfo writes CInt of this value as its first character, so STRS
    ''' sends 1 and PERS sends 2.
    ''' </summary>
    Public Enum eRetirementSystem
        STRS = 1
        PERS
    End Enum
    Public Structure SubmitParms
        Public Property District As String
        Public Property Year As String
        Public Property Site As String
        Public Property StreamFile As String
        Public Property ReportPeriodYear As String
        Public Property ReportPeriodMonth As String
        Public Property EarningsDateFrom As String
        Public Property EarningsDateTo As String
        Public Property ArrearsDateFrom As String
        Public Property ArrearsDateTo As String
        Public Property EarningsMonth As String
        Public Property EarningsYear As String
        Public Property ArrearsMonth As String
        Public Property ArrearsYear As String
        Public Property MTCStatus As String
        ''' <summary>
        ''' Chooses between the two header layouts in SubmitInfo; any value other than STRS takes
        ''' the PERS layout.
        ''' </summary>
        Public RetirementType As eRetirementSystem
        ''' <summary>
        ''' Arrays are reference types, so copying a SubmitParms shares this array. Names written
        ''' through a copy, such as the one FileParms returns, also change the stored slots.
        ''' </summary>
        Public FileList() As CheckPayrollFile
        ''' <summary>
        ''' As the default property, parms(K) reads or writes slot K's name; K must be 0 to 49, with
        ''' the array built by New(String).
        ''' </summary>
        Default Public Property FileName(ByVal item As Integer) As String
            Get
                Return FileList(item).FileName
            End Get
            Set(value As String)
                FileList(item).FileName = value
            End Set
        End Property

        ''' <summary>
        ''' Status of slot K; FileInfo sends it right after the name, padded to at least one
        ''' character.
        ''' </summary>
        Public Property FileStatus(ByVal item As Integer) As String
            Get
                Return FileList(item).Status
            End Get
            Set(value As String)
                FileList(item).Status = value
            End Set
        End Property
        ''' <summary>
        ''' Counts slots 0 to 49 whose trimmed name is not empty; VB's Trim turns a Nothing name
        ''' into an empty string, so unset names count as blank. SubmitJob treats a result of 0 as
        ''' nothing left to submit.
        ''' </summary>
        Public Function FileCount() As Integer
            Dim I As Integer = 0
            For K As Integer = 0 To 49
                If Trim(FileName(K)).Length > 0 Then
                    I += 1
                End If
            Next
            Return I
        End Function

        ''' <summary>
        ''' Both branches write a 73-character header before the file names. An exception in either
        ''' build is passed on to the caller, so no partial header is returned.
        ''' </summary>
        Public ReadOnly Property SubmitInfo() As String
            Get
                ' Any server data type other than QDBI gives every slot exactly 6 characters, with
                ' a blank slot written as NULL plus two spaces, so the list is always 300
                ' characters. For QDBI only non-blank names go out, each cut or padded to 10, so
                ' three files give 73 + 30 = 103 characters.
                Dim PaddedFileNames As Boolean = (EntryPoint._MySocketProxy.ServerDataType <> "QDBI")
                Dim FilesStr As New System.Text.StringBuilder
                If RetirementType = eRetirementSystem.STRS Then
                    Try
                        'STRS
                        FilesStr.Append(_District.ToString.PadLeft(3, "0"c))
                        FilesStr.Append(_Year.ToString.PadLeft(4, "0"c))
                        FilesStr.Append(_Site.ToString.PadLeft(4, "0"c))
                        FilesStr.Append(_StreamFile.ToString.PadRight(30))
                        ' Right keeps the last two characters after the 00 prefix, so 5 becomes 05
                        ' and 123 becomes 23.
                        FilesStr.Append(Right("00" & _ReportPeriodYear, 2))
                        FilesStr.Append(Right("00" & _ReportPeriodMonth, 2))
                        ' Same trick at width 6: 12345 becomes 012345, and a longer value keeps
                        ' only its last six characters.
                        FilesStr.Append(Right("000000" & _EarningsDateFrom, 6))
                        FilesStr.Append(Right("000000" & _EarningsDateTo, 6))
                        FilesStr.Append(Right("000000" & _ArrearsDateFrom, 6))
                        FilesStr.Append(Right("000000" & _ArrearsDateTo, 6))
                        FilesStr.Append("  ")
                        ' PadRight(1) fills an empty status with one space but does not cut a
                        ' longer one, which would shift the Y and the file names after it.
                        FilesStr.Append(_MTCStatus.PadRight(1))
                        FilesStr.Append("Y")
                        Dim c As Integer = 0
                        For K As Integer = 0 To 49
                            If Trim(FileName(K)).Length > 0 Then
                                c += 1
                            End If
                        Next
                        For K As Integer = 0 To 49
                            If Trim(FileName(K)).Length > 0 Then
                                If PaddedFileNames Then
                                    FilesStr.Append(Left(FileName(K).ToString.PadRight(6), 6))
                                Else
                                    FilesStr.Append(Left(FileName(K).ToString.PadRight(10), 10))
                                End If
                            Else
                                If PaddedFileNames Then
                                    FilesStr.Append("NULL  ")
                                End If
                            End If
                        Next
                    Catch ex As Exception
                        Throw
                    End Try
                Else
                    Try
                        'PERS
                        FilesStr.Append(_District.ToString.PadLeft(3, "0"c))
                        FilesStr.Append(_Year.ToString.PadLeft(4, "0"c))
                        FilesStr.Append(_Site.ToString.PadLeft(4, "0"c))
                        FilesStr.Append(_StreamFile.ToString.PadRight(30))
                        FilesStr.Append(Right("00" & _ReportPeriodYear, 2))
                        FilesStr.Append(Right("00" & _ReportPeriodMonth, 2))
                        ' PERS sends month and year as separate two-character fields instead of
                        ' six-character ranges. The 18 spaces below make 4 x 2 + 18 = 26 columns,
                        ' the same as the STRS 4 x 6 + 2.
                        FilesStr.Append(Right("00" & _EarningsMonth, 2))
                        FilesStr.Append(Right("00" & _EarningsYear, 2))
                        FilesStr.Append(Right("00" & _ArrearsMonth, 2))
                        FilesStr.Append(Right("00" & _ArrearsYear, 2))
                        FilesStr.Append(Space(18))
                        FilesStr.Append(_MTCStatus.PadRight(1))
                        FilesStr.Append("Y")
                        Dim c As Integer = 0
                        For K As Integer = 0 To 49
                            If Trim(FileName(K)).Length > 0 Then
                                c += 1
                            End If
                        Next
                        For K As Integer = 0 To 49
                            If Trim(FileName(K)).Length > 0 Then
                                If PaddedFileNames Then
                                    FilesStr.Append(Left(FileName(K).ToString.PadRight(6), 6))
                                Else
                                    FilesStr.Append(Left(FileName(K).ToString.PadRight(10), 10))
                                End If
                            Else
                                If PaddedFileNames Then
                                    FilesStr.Append("NULL  ")
                                End If
                            End If
                        Next
                    Catch ex As Exception
                        Throw
                    End Try
                End If

                Return FilesStr.ToString
            End Get
        End Property
        ''' <summary>
        ''' Builds the 07/02 check payload: a two-digit count, then for each non-blank slot an
        ''' 11-character entry of a 10-character name and a 1-character status. ProcessCheck reads
        ''' this layout back from offset 2. With 3 files the content is 2 + 33 = 35 characters
        ''' before padding.
        ''' </summary>
        Public ReadOnly Property FileInfo() As String
            Get
                Dim sb As New System.Text.StringBuilder
                Dim K As Integer = 0
                For I As Integer = 0 To 49
                    If Trim(FileName(I)).Length > 0 Then
                        K += 1
                    End If
                Next
                ' {0:00} gives at least two digits and Right keeps the last two, so a count of 3
                ' gives 03 and 50 gives 50.
                sb.Append(Right("00" & String.Format("{0:00}", K), 2))
                For I As Integer = 0 To 49
                    If Trim(FileName(I)).Length > 0 Then
                        ' PadRight widens but never shortens, so a name longer than 10 characters
                        ' would shift every later entry.
                        sb.Append(FileName(I).ToString.PadRight(10))
                        sb.Append(FileStatus(I).ToString.PadRight(1))
                    End If
                Next
                ' Fifty full entries take 2 + 50 x 11 = 552 characters, so the fixed 572 always
                ' covers them.
                Return sb.ToString.PadRight(572)
            End Get
        End Property

        ''' <summary>
        ''' VB structures cannot declare a parameterless constructor; the String argument is not
        ''' read. This overload builds the 50 slots, each with an empty name and status N. A
        ''' SubmitParms made without it has FileList Nothing, and every member that walks the slots
        ''' throws.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            RetirementType = eRetirementSystem.STRS
            ReDim FileList(49)
            For I As Integer = 0 To 49
                FileList(I) = New CheckPayrollFile("Dummy")
            Next
        End Sub

    ''' <summary>
    ''' Builds the payload for both log commands (07/03 and 07/04): one digit for the system, a
    ''' two-digit count, then each non-blank name trimmed, given a PA prefix when it lacks one, and
    ''' padded to 10. For example, PERS with names 123456 and PA7 gives 2, 02, PA123456 plus two
    ''' spaces, PA7 plus seven spaces. The total is padded to 1 + 2 + 50 x 10 = 503.
    ''' </summary>
    Public ReadOnly Property LogInfo() As String
        Get
            Dim T As New System.Text.StringBuilder
            Dim K As Integer = 0
            Dim Temp As String = ""
            For I As Integer = 0 To 49
                If Trim(FileName(I)).Length > 0 Then
                    K += 1
                End If
            Next

            T.Append(CInt(RetirementType))
            T.Append(Right("00" & String.Format("{0:00}", K), 2))
            For I As Integer = 0 To 49
                If Trim(FileName(I)).Length > 0 Then
                    Temp = Trim(FileName(I))
                    ' StartsWith is case-sensitive here, so a name beginning with lower-case pa
                    ' still gets the prefix, while StripPA compares case-insensitively.
                    If Not Temp.StartsWith("PA") Then
                        Temp = "PA" & Temp
                    End If
                    T.Append(Temp.PadRight(10))
                End If
            Next
            Return T.ToString.PadRight(502 + 1)
        End Get
    End Property
    End Structure
    ''' <summary>
    ''' One file slot. The constructor gives an empty name and status N, whereas a default instance
    ''' has both fields Nothing.
    ''' </summary>
    Public Structure CheckPayrollFile
        Public FileName As String
        Public Status As String
        Public Sub New(ByVal dummy As String)
            FileName = ""
            Status = "N"
        End Sub
    End Structure
    ''' <summary>
    ''' OKtoLoad is not part of the text layout, so a record built by FromString starts with it
    ''' False and the verify step decides it afterwards.
    ''' </summary>
    Public Structure LoggedFiles
        Private _Filename As String
        Private _Process As String
        Private _AuditID As String
        Private _AuditDate As DateTime
        Private _AuditTime As String
        Private _rfu As String
        Private _OKtoLoad As Boolean
        Public Property OKtoLoad As Boolean
            Get
                Return _OKtoLoad
            End Get
            Set(value As Boolean)
                _OKtoLoad = value
            End Set
        End Property
        Public Property Filename As String
            Get
                Return _Filename
            End Get
            Set(value As String)
                _Filename = value
            End Set
        End Property

        Public Property Process As String
            Get
                Return _Process
            End Get
            Set(value As String)
                _Process = value
            End Set
        End Property
        Public Property AuditID As String
            Get
                Return _AuditID
            End Get
            Set(value As String)
                _AuditID = value
            End Set
        End Property
        Public Property AuditDate As DateTime
            Get
                Return _AuditDate
            End Get
            Set(value As DateTime)
                _AuditDate = value
            End Set
        End Property
        Public Property AuditTime As String
            Get
                Return _AuditTime
            End Get
            Set(value As String)
                _AuditTime = value
            End Set
        End Property

        Public Property rfu As String
            Get
                Return _rfu
            End Get
            Set(value As String)
                _rfu = value
            End Set
        End Property

        ''' <summary>
        ''' Reads fixed columns with 1-based Mid: name 1–10, process 11–30, audit ID 31–38, date
        ''' 39–48, time 49–53, rfu 54–73, trimming each. It never reads the instance it is called on
        ''' and returns a new value, so it can be called through an unassigned variable. Mid returns
        ''' an empty string past the end, so a short record leaves later fields empty.
        ''' </summary>
        Public Function FromString(ByVal value As String) As LoggedFiles
            Dim LF As New LoggedFiles
            ' An exception anywhere in the parse is swallowed; the returned record then holds the
            ' fields filled before it and defaults for the rest.
            Try
                LF.Filename = Trim(Mid(value, 1, 10))
                LF.Process = Trim(Mid(value, 11, 20))
                LF.AuditID = Trim(Mid(value, 31, 8))
                ' The date is parsed only when the ten columns have the digits/digits/digits shape
                ' of MM/dd/yyyy; otherwise AuditDate keeps the default DateTime value.
                If Trim(Mid(value, 39, 10)) <> "" Then
                    If IsNumeric(Trim(Mid(value, 39, 2))) _
                    AndAlso Mid(value, 41, 1) = "/" _
                    AndAlso IsNumeric(Trim(Mid(value, 42, 2))) _
                    AndAlso Mid(value, 44, 1) = "/" _
                    AndAlso IsNumeric(Trim(Mid(value, 45, 4))) _
                    Then
                        LF.AuditDate = CDate(Trim(Mid(value, 39, 10)))
                    End If
                End If
                LF.AuditTime = Trim(Mid(value, 49, 5))
                LF.rfu = Trim(Mid(value, 54, 20))
            Catch ex As Exception

            End Try
            Return LF
        End Function

        ''' <summary>
        ''' Writes the layout FromString reads, calling GetFixedLengthString with the same widths
        ''' (10, 20, 8, 5, 20); the date takes 10 columns either way.
        ''' </summary>
        Public Function AsString() As String
            Dim sbMsg As New Text.StringBuilder(73)
            sbMsg.Append(CoreRoutines.GetFixedLengthString(Filename, 10, " "c, True))
            sbMsg.Append(CoreRoutines.GetFixedLengthString(Process, 20, " "c, True))
            sbMsg.Append(CoreRoutines.GetFixedLengthString(AuditID, 8, " "c, True))
            ' An unset date becomes ten spaces rather than a formatted default, so the time still
            ' starts at column 49, and FromString reading the blank columns leaves AuditDate at
            ' its default.
            If isZeroDate(AuditDate) Then
                sbMsg.Append(Space(10))
            Else
                sbMsg.Append(Format(AuditDate, "MM/dd/yyyy"))
            End If
            sbMsg.Append(CoreRoutines.GetFixedLengthString(AuditTime, 5, " "c, True))
            sbMsg.Append(CoreRoutines.GetFixedLengthString(rfu, 20, " "c, True))
            Dim Result As String = sbMsg.ToString
            sbMsg = Nothing
            Return Result
        End Function

    End Structure
End Class
