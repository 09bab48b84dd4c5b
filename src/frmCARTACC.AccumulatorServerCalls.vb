Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase

Partial Class frmCARTACC

#Region "Server calls"
    ''' <summary>
    ''' SendAccCommand resets these reply fields on each call, and ProcessAccReply or
    ''' ProcessAccTimeout fills them; callers read them as soon as SendAccCommand returns.
    ''' </summary>
    Private _AccReplyStatus As String
    Private _AccReplyInfo As String
    Private _AccReplyRecs() As String
    ''' <summary>
    ''' SendAccCommand waits in its DoEvents loop while this is True, and only the two reply
    ''' handlers set it back to False.
    ''' </summary>
    Private _AccWaiting As Boolean

    ''' <summary>
    ''' Reads the limit of the chosen RS/AC (HRCART 03.16: d3 rs2 ac2): the employee's district,
    ''' or with useDefault the district-wide default "000".
    ''' </summary>
    Private Function GetLimitRecord(ByVal useDefault As Boolean) As Boolean
        ' The key is the three-character district followed by the two-character RS and AC values
        ' from the combos, whose list values were padded to two digits when the lists were built.
        Dim dist As String = If(useDefault, "000", ZeroPad(_CurrentEmployee.District, 3))
        ' A successful reply with no records still counts as not found, and only the first record
        ' is parsed.
        If Not SendAccCommand("16", "03", dist & cboRetSystem.SelectedValue.ToString & cboRetAC.SelectedValue.ToString) OrElse _AccReplyRecs.Length = 0 Then Return False
        _MRCALimitRec = New M_RCA_LIMIT("")
        _MRCALimitRec = _MRCALimitRec.FromString(_AccReplyRecs(0), _MySocketProxy.ServerDataType)
        Return True
    End Function

    ''' <summary>
    ''' Reads the employee's accumulator lines of the limit's RS/AC in every district (HRCART 03.17:
    ''' ssn9 rs2 ac2); keeps this district's lines and totals, and lists the other districts.
    ''' </summary>
    Private Sub GetAccumRecords()
        Dim mine As New List(Of D_RCA_ACCUM), others As New List(Of String)
        ' Everything is cleared first, so a failed call leaves no lines or totals from an earlier
        ' employee or limit.
        _RCAAccumRecs = Nothing
        _OtherAccDist = Nothing
        _TotalThisDist = 0
        _TotalAllDist = 0
        ' The key has no district, so lines from every district come back.
        If Not SendAccCommand("17", "03", _CurrentEmployee.SSN & _MRCALimitRec.MrlRs & _MRCALimitRec.MrlAc) Then Exit Sub
        For Each s As String In _AccReplyRecs
            Dim rec As New D_RCA_ACCUM("")
            rec = rec.FromString(s, _MySocketProxy.ServerDataType)
            ' Each line adds to the all-district total, but only lines whose trimmed district
            ' equals this padded district, such as "007", add to this district's total.
            _TotalAllDist += rec.DraAmount
            If Trim(rec.DraDiSsn) = ZeroPad(_CurrentEmployee.District, 3) Then
                mine.Add(rec)
                _TotalThisDist += rec.DraAmount
            ElseIf Not others.Contains(Trim(rec.DraDiSsn)) Then
                others.Add(Trim(rec.DraDiSsn))
            End If
        Next
        ' When a list is empty, its field stays Nothing rather than becoming an empty array.
        If mine.Count > 0 Then _RCAAccumRecs = mine.ToArray
        If others.Count > 0 Then _OtherAccDist = others.ToArray
    End Sub

    ''' <summary>
    ''' Replaces the employee's lines of this district and RS/AC (HRCART 04.17: d3 ssn9 rs2 ac2 count3 + records).
    ''' </summary>
    Private Function UpdateAccumRecords(ByVal recs() As D_RCA_ACCUM) As Boolean
        Dim msg As New System.Text.StringBuilder
        msg.Append(ZeroPad(_CurrentEmployee.District, 3) & _CurrentEmployee.SSN & _MRCALimitRec.MrlRs & _MRCALimitRec.MrlAc)
        ' The count has three digits, so two records give "002" and Nothing gives "000" with no
        ' records after it.
        msg.Append(If(recs Is Nothing, 0, recs.Length).ToString("000"))
        If recs IsNot Nothing Then
            For Each r As D_RCA_ACCUM In recs
                r.DraDiSsn = ZeroPad(r.DraDiSsn, 3)
                msg.Append(r.AsString(_MySocketProxy.ServerDataType))
            Next
        End If
        ' On failure, _AccReplyInfo holds the server's text or the timeout message.
        If SendAccCommand("17", "04", msg.ToString) Then Return True
        MsgBox("Save failed.  " & _AccReplyInfo)
        Return False
    End Function

    Private Function SendAccCommand(ByVal opt As String, ByVal cmd As String, ByVal message As String) As Boolean
        ' Status starts at "04", and only "03" means success, so a timeout, which never sets the
        ' status, returns False.
        _AccReplyStatus = "04"
        _AccReplyInfo = ""
        _AccReplyRecs = New String() {}
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' The handlers are attached for this call only and are removed after the wait.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAccReply
        AddHandler _SCB.NotifyServerTimeout, AddressOf ProcessAccTimeout
        _AccWaiting = True
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        _MySocketProxy.SendCommand(ti, New ServerCommandInfo(ti, cmd, opt, "00", "N", message))
        ' The loop ends only after one of the two handlers clears the flag.
        While _AccWaiting
            Application.DoEvents()
        End While
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAccReply
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf ProcessAccTimeout
        Return _AccReplyStatus = "03"
    End Function

    Private Sub ProcessAccReply(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        _AccReplyStatus = MH.strStatus
        _AccReplyInfo = Trim(strInfo)
        ' Records are split by the header's record size only on status "03" with a first cached
        ' record; otherwise _AccReplyRecs stays empty.
        If MH.strStatus = "03" AndAlso _SCB.Records(0) IsNot Nothing Then _AccReplyRecs = modGlobal.SplitRecords(_SCB.Records, CInt(MH.strRec_Size))
        _AccWaiting = False
    End Sub

    Private Sub ProcessAccTimeout(ByVal sender As Object)
        _AccReplyInfo = "Server timed out"
        _AccWaiting = False
    End Sub
#End Region

End Class
