''' <summary>
''' Launches a report job: sends the request (03/01) on the job socket, waits for the reply and keeps
''' the job number, the job script lines and the messages for the caller.
''' </summary>
Public Class HRJobLauncher

#Region "Class Level Vars"
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _JobNumber As String = ""
    Private _JobScript As New List(Of String)
    Private _ReportMessage As String = ""
    Private _StatusMessage As String = ""
#End Region

    ''' <summary>
    ''' Sends msg as a job of the screen description and waits (up to 2 minutes) for the job number
    ''' and script; True when the job was launched.
    ''' </summary>
    Public Function SubmitJob(ByVal msg As String, ByVal description As String) As Boolean
        EntryPoint._SCBJobMenu._MyLocalName = "_SCBJobMenu"
        EntryPoint._SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCBJobMenu.ResetRecords()
        EntryPoint.__LastJobTime = Now
        EntryPoint.__LastLinkNodeText = description
        _IsSearching = True
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        _StatusMessage = "Sending Request ..."
        EntryPoint._SocketProxyJobMenu.SendCommand(New ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, "03", "01", "00", "Y", msg))

        Dim startTime As Date = Now
        Do While _IsSearching OrElse _IsProcessing
            Application.DoEvents()
            If (Now - startTime).TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                _StatusMessage = "Request timed out after 2 minutes.  Request cancelled."
                _ReportMessage = "Error: " & _StatusMessage
            End If
        Loop
        HandleTimeout(Nothing)
        Return _JobNumber <> ""
    End Function

    Public Function GetJobNumber() As String
        Return _JobNumber
    End Function

    Public Function GetJobScriptLines() As String()
        Return _JobScript.ToArray()
    End Function

    Public Function GetLineCount() As Integer
        Return _JobScript.Count
    End Function

    ''' <summary>"Job launched: n" or "Error ..." ("" when no reply came).</summary>
    Public Function GetReportMessage() As String
        Return _ReportMessage
    End Function

    Public Function GetStatusMessage() As String
        Return _StatusMessage
    End Function

    Private Sub HandleTimeout(ByVal sender As Object)
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' 01/01 02-03 launch error; 03/00 the job number (first 10 characters; blank is an error);
    ''' 03/01 the job script: 01 start, 02 lines of 72 (MPE) or 128 characters, else the end.
    ''' </summary>
    Private Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        _IsProcessing = True
        _IsSearching = False
        Select Case MH.strCmd & MH.strOption
            Case "0101"
                If MH.strStatus = "02" OrElse MH.strStatus = "03" Then
                    _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                    _ReportMessage = _StatusMessage
                    HandleTimeout(Nothing)
                End If
            Case "0300"
                If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                    _StatusMessage = "Error launching Job!"
                    _ReportMessage = _StatusMessage
                    HandleTimeout(Nothing)
                Else
                    _JobNumber = Strings.Left(strInfo, 10).Trim
                    EntryPoint.__LastJobNumber = _JobNumber
                    _StatusMessage = "Last Job " & _JobNumber
                    _ReportMessage = "Job launched: " & _JobNumber
                End If
                EntryPoint.booServerResponse = True
            Case "0301"
                Select Case MH.strStatus
                    Case "01"
                        _JobScript.Clear()
                    Case "02"
                        Dim lineLength As Integer = If(CType(sender, TELTANORSocketProxy).ServerDataType = "MPE", 72, 128)
                        For i As Integer = 0 To strInfo.Length - 1 Step lineLength
                            _JobScript.Add(" " & Mid(strInfo, i + 1, lineLength).Trim)
                        Next
                    Case Else
                        HandleTimeout(Nothing)
                End Select
        End Select
    End Sub

End Class
