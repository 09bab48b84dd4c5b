' Builds the fixed-width text requests that are sent over the server socket to look up, update or
' delete masterfile and rate records. Each nested class fills a space-filled buffer by position
' with Mid, so a field never changes the buffer's length. ToString builds the lookup key, with a
' "Y" flag when CheckForRecord is set. UpdateData and DeleteData build the key from
' RecordToUpdate, and UpdateData then appends the record serialized by AsString in the socket
' proxy's ServerDataType. GetNextSeqNum works only after the caller has loaded HighestSeqNum.
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Server
Imports TELTANORSystem.Shared
Imports TELTANORSystem.Shared.HRVariables

Partial Public NotInheritable Class GlobalServerCalls

    Partial Class SCTypeData
        ''' <summary>
        ''' Returns a 24-character header whose first four characters hold PsctType, space-padded,
        ''' with the record appended after it. Mid cuts a longer code to four characters, so "ABCDE"
        ''' is sent as "ABCD". If RecordToUpdate is Nothing, the exception is caught and the
        ''' all-blank header is returned.
        ''' </summary>
        Public Function UpdateData() As String
            Dim ReturnValue As String
            ReturnValue = Space(24)
            Try
                Mid(ReturnValue, 1, 4) = RecordToUpdate.PsctType.PadRight(4, " "c)
                ' The serialized record starts at character 25, so the server can split the key
                ' from the data by position alone.
                ReturnValue = ReturnValue & RecordToUpdate.AsString(EntryPoint._MySocketProxy.ServerDataType)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function

        ''' <summary>
        ''' Same key layout as UpdateData but without record data, so a delete request is only the
        ''' 24-character header.
        ''' </summary>
        Public Function DeleteData() As String
            Dim ReturnValue As String
            ReturnValue = Space(24)
            Try
                Mid(ReturnValue, 1, 4) = RecordToUpdate.PsctType.PadRight(4, " "c)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function
    End Class

    ''' <summary>
    ''' Category masterfile request: CatCode is the lookup key, and RecordToUpdate supplies the key
    ''' for changes.
    ''' </summary>
    Public Class SCCatData
        Public DBError As String = ""
        Public CatCode As String = ""
        Public CheckForRecord As Boolean = False
        Public MasterfileData As DataTable = Nothing
        ''' <summary>
        ''' Assigning Nothing to an Integer gives 0, so without a loaded value the first
        ''' GetNextSeqNum returns "01".
        ''' </summary>
        Public HighestSeqNum As Integer = Nothing
        Public RecordToUpdate As M_PERS_SC_CAT = Nothing
        Public Overrides Function ToString() As String
            Dim ReturnValue As String
            ' The lookup key is 25 characters: the category in 1 to 4 and the check flag in 5. A
            ' blank CatCode leaves spaces.
            ReturnValue = Space(25)
            If CatCode.Trim <> "" Then
                Mid(ReturnValue, 1, 4) = CatCode.PadRight(4, " "c)
            End If
            If CheckForRecord Then
                Mid(ReturnValue, 5, 1) = "Y"
            End If
            Return ReturnValue
        End Function
        ''' <summary>
        ''' Increments the stored highest number and returns it zero-padded to two digits, for
        ''' example 9 becomes "10". PadLeft never truncates, so 99 becomes "100", three characters.
        ''' Each call advances the counter even if the number is never used.
        ''' </summary>
        Public Function GetNextSeqNum() As String
            HighestSeqNum += 1
            Return HighestSeqNum.ToString.PadLeft(2, "0"c)
        End Function
        Public Function UpdateData() As String
            Dim ReturnValue As String
            ReturnValue = Space(24)
            Try
                ' The key comes from the record's PsccCategory, not from CatCode, so the two can
                ' differ.
                Mid(ReturnValue, 1, 4) = RecordToUpdate.PsccCategory.PadRight(4, " "c)
                ReturnValue = ReturnValue & RecordToUpdate.AsString(EntryPoint._MySocketProxy.ServerDataType)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function

        Public Function DeleteData() As String
            Dim ReturnValue As String
            ReturnValue = Space(24)
            Try
                Mid(ReturnValue, 1, 4) = RecordToUpdate.PsccCategory.PadRight(4, " "c)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function
    End Class

    Public Class UseTypeData
        Public DBError As String = ""
        ''' <summary>
        ''' District code, always written zero-padded left to three digits, so "5" becomes "005" and
        ''' an empty value becomes "000".
        ''' </summary>
        Public Distict As String = ""
        Public UseType As String = ""
        Public CheckForRecord As Boolean = False
        Public MasterfileData As DataTable = Nothing
        Public HighestSeqNum As Integer = Nothing
        Public RecordToUpdate As D_PERS_SC_USE_TY = Nothing
        Public Overrides Function ToString() As String
            Dim ReturnValue As String
            ' The lookup key is 28 characters: district in 1 to 3, use type in 4 to 7 and the flag
            ' in 8.
            ReturnValue = Space(28)
            Mid(ReturnValue, 1, 3) = Distict.PadLeft(3, "0"c)
            If UseType.Trim <> "" Then
                Mid(ReturnValue, 4, 4) = UseType.PadRight(4, " "c)
            End If
            If CheckForRecord Then
                Mid(ReturnValue, 8, 1) = "Y"
            End If
            Return ReturnValue
        End Function
        Public Function GetNextSeqNum() As String
            HighestSeqNum += 1
            Return HighestSeqNum.ToString.PadLeft(2, "0"c)
        End Function
        Public Function UpdateData() As String
            Dim ReturnValue As String
            ' The change header is 27 characters, one shorter than the lookup key, with the record
            ' data starting at character 28.
            ReturnValue = Space(27)
            Try
                Mid(ReturnValue, 1, 3) = Distict.PadLeft(3, "0"c)
                Mid(ReturnValue, 4, 4) = RecordToUpdate.PscuType.PadRight(4, " "c)
                ReturnValue = ReturnValue & RecordToUpdate.AsString(EntryPoint._MySocketProxy.ServerDataType)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function

        Public Function DeleteData() As String
            Dim ReturnValue As String
            ReturnValue = Space(27)
            Try
                Mid(ReturnValue, 1, 3) = Distict.PadLeft(3, "0"c)
                Mid(ReturnValue, 4, 4) = RecordToUpdate.PscuType.PadRight(4, " "c)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function
    End Class
    ''' <summary>
    ''' STRS rate range request: a 56-character buffer in which only characters 1 to 6 carry the
    ''' from and to districts.
    ''' </summary>
    Public Class STRSRatesData
        Public DBError As String = ""
        Public FromDistrict As String = ""
        Public ToDistrict As String = ""
        ''' <summary>
        ''' The table is created empty and named, ready for the caller to fill with results.
        ''' </summary>
        Public STRSData As DataTable = New DataTable("STRSRates")
        Public Overrides Function ToString() As String
            Dim RecData As String = Space(56)
            If FromDistrict.Trim <> "" Then
                Mid(RecData, 1, 3) = FromDistrict.PadLeft(3, "0"c)
            End If
            If ToDistrict.Trim <> "" Then
                Mid(RecData, 4, 3) = ToDistrict.PadLeft(3, "0"c)
            End If

            Return RecData
        End Function
    End Class
    Public Class PERSRatesData
        Public DBError As String = ""
        Public FromDistrict As String = ""
        Public ToDistrict As String = ""
        Public FromGroupCode As String = ""
        Public ToGroupCode As String = ""
        Public PERSData As DataTable = New DataTable("PERSRates")
        Public Overrides Function ToString() As String
            ' Characters 1 to 6 hold the district range and 7 to 10 the two-digit group code
            ' range. A blank bound leaves its slot as spaces instead of zeros.
            Dim RecData As String = Space(60)
            If FromDistrict.Trim <> "" Then
                Mid(RecData, 1, 3) = FromDistrict.PadLeft(3, "0"c)
            End If
            If ToDistrict.Trim <> "" Then
                Mid(RecData, 4, 3) = ToDistrict.PadLeft(3, "0"c)
            End If
            If FromGroupCode.Trim <> "" Then
                Mid(RecData, 7, 2) = FromGroupCode.PadLeft(2, "0"c)
            End If
            If ToGroupCode.Trim <> "" Then
                Mid(RecData, 9, 2) = ToGroupCode.PadLeft(2, "0"c)
            End If

            Return RecData
        End Function
    End Class

    Public Class SCMapData
        Public DBError As String = ""
        Public Distict As String = ""
        Public MapTypeCode As String = ""
        Public MapValueCode As String = ""
        Public CheckForRecord As Boolean = False
        Public MasterfileData As DataTable = Nothing
        Public HighestSeqNum As Integer = Nothing
        Public RecordToUpdate As D_PERS_SC_MAP = Nothing
        Public Overrides Function ToString() As String
            Dim ReturnValue As String
            ' The lookup key is 36 characters: district 1 to 3, map type 4 to 7, map value 8 to 15
            ' and the flag at 16.
            ReturnValue = Space(36)
            Mid(ReturnValue, 1, 3) = Distict.PadLeft(3, "0"c)
            If MapTypeCode.Trim <> "" Then
                Mid(ReturnValue, 4, 4) = MapTypeCode.PadRight(4, " "c)
            End If
            If MapValueCode.Trim <> "" Then
                Mid(ReturnValue, 8, 8) = MapValueCode.PadRight(8, " "c)
            End If
            If CheckForRecord Then
                Mid(ReturnValue, 16, 1) = "Y"
            End If
            Return ReturnValue
        End Function
        Public Function GetNextSeqNum() As String
            HighestSeqNum += 1
            Return HighestSeqNum.ToString.PadLeft(2, "0"c)
        End Function
        Public Function UpdateData() As String
            Dim ReturnValue As String
            ' The 35-character header repeats the key layout from the record's map fields, while
            ' the district still comes from Distict.
            ReturnValue = Space(35)
            Try
                Mid(ReturnValue, 1, 3) = Distict.PadLeft(3, "0"c)
                Mid(ReturnValue, 4, 4) = RecordToUpdate.PscmDmvkMapType.PadRight(4, " "c)
                Mid(ReturnValue, 8, 8) = RecordToUpdate.PscmDmvkMapValue.PadRight(8, " "c)
                ReturnValue = ReturnValue & RecordToUpdate.AsString(EntryPoint._MySocketProxy.ServerDataType)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function

        Public Function DeleteData() As String
            Dim ReturnValue As String
            ReturnValue = Space(35)
            Try
                Mid(ReturnValue, 1, 3) = Distict.PadLeft(3, "0"c)
                Mid(ReturnValue, 4, 4) = RecordToUpdate.PscmDmvkMapType.PadRight(4, " "c)
                Mid(ReturnValue, 8, 8) = RecordToUpdate.PscmDmvkMapValue.PadRight(8, " "c)
            Catch ex As Exception

            End Try
            Return ReturnValue
        End Function
    End Class
    ''' <summary>
    ''' Holds STRS code choices as description and value pairs in a two-column table that is built
    ''' when the object is created.
    ''' </summary>
    Public Class GetCalSTRSCodesData
        Public CodeType As String = ""
        Private STRSRecords As DataTable = New DataTable
        Sub New()
            SetupDataTable()
        End Sub
        Public Property Record_DataTable() As DataTable
            Get
                Return STRSRecords
            End Get
            Set(ByVal value As DataTable)
                STRSRecords = value
            End Set
        End Property
        Private Sub SetupDataTable()

            Try
                STRSRecords = New DataTable

                Dim TempColumn As New DataColumn
                TempColumn.ColumnName = "DisplayDesc"
                TempColumn.DataType = Type.GetType("System.String")
                TempColumn.MaxLength = 300
                STRSRecords.Columns.Add(TempColumn)

                TempColumn = New DataColumn
                TempColumn.ColumnName = "Value"
                TempColumn.DataType = Type.GetType("System.String")
                TempColumn.MaxLength = 300
                STRSRecords.Columns.Add(TempColumn)

                'Blank First row
                Dim TempRow As DataRow = STRSRecords.NewRow
                With STRSRecords
                    TempRow("DisplayDesc") = ""
                    TempRow("Value") = Space(4)
                    STRSRecords.Rows.Add(TempRow)
                End With

            Catch ex As Exception

            End Try
        End Sub
        Public Sub AddRecordToDataset(ByVal dst As String)
            Try
                Dim TempRow As DataRow = _
                    STRSRecords.NewRow

                ' Characters 3 to 6 of the server line are taken as the code and 7 to 56 as the
                ' description. A line of "xx", "ABCD" and "Text   " gives "ABCD - Text" as the
                ' display and "ABCD" as the value.
                TempRow("DisplayDesc") = Mid(dst, 3, 4) & " - " & Mid(dst, 7, 50).TrimEnd

                TempRow("Value") = Mid(dst, 3, 4)

                STRSRecords.Rows.Add(TempRow)

            Catch ex As Exception

            End Try
        End Sub
        Public Overrides Function ToString() As String
            ' Only characters 1 and 2 carry CodeType; a longer type is cut to two characters by
            ' Mid.
            Dim OutString As String = Space(22) 'length is 22, per GRS

            Try
                Mid(OutString, 1, 2) = CodeType.PadRight(2, " "c)

            Catch ex As Exception

            End Try

            Return OutString

        End Function
    End Class
    Public Class UpdateRetCAMasterSTRSRequest
        Public SSN As String
        Public Record As RET_CA_MASTER_STRS
        Public Sub New(ssn As String, record As RET_CA_MASTER_STRS)
            Me.SSN = ssn
            Me.Record = record
        End Sub

        Public Overrides Function ToString() As String
            ' The SSN is zero-padded to nine characters, so "1234567" becomes "001234567",
            ' followed by 20 spaces and the serialized record. There is no Try here, so a Nothing
            ' SSN or record raises an exception to the caller.
            Return SSN.PadLeft(9, "0"c) + Space(20) _
                + Record.AsString(EntryPoint._MySocketProxy.ServerDataType)
        End Function

    End Class

    ''' <summary>
    ''' Plain holder for the outcome of a master STRS update: a success flag, an error message and
    ''' any returned data.
    ''' </summary>
    Public Class UpdateRetCAMasterSTRSResult
        Public Success As Boolean
        Public ErrMsg As String
        Public Data As Object
        Public Sub New(success As Boolean, errMsg As String, data As Object)
            Me.Success = success
            Me.ErrMsg = errMsg
            Me.Data = data
        End Sub
    End Class

End Class
