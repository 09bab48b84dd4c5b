Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Reads an employee's payroll master record (M_PAYROLL_MASTER) from the server (HRE.HRPPMN 03/01),
''' waiting in a DoEvents loop on EntryPoint._SCB for the reply.
''' </summary>
Public Class W4Manager

    ''' <summary>The request: the employee's district-0-SSN key (12 characters).</summary>
    Public Structure PPM_REC_REQUEST_BUFFER
        Public DI0SSNKey As String

        Public Sub New(ByVal key As String)
            DI0SSNKey = Left(key & Space(12), 12)
        End Sub
    End Structure

    Private Shared _IsSearching As Boolean
    Private Shared _Record As String
    Private Shared _ErrorMessage As String

    ''' <summary>
    ''' Returns the employee's payroll master; a blank record (and errorMessage set) when there is none.
    ''' </summary>
    Public Shared Function GetPPMRecord(ByRef socket As TELTANORSocketProxy, ByVal request As PPM_REC_REQUEST_BUFFER, ByRef errorMessage As String) As QSSSystem.Databases.PERPAY.M_PAYROLL_MASTER
        Dim ppm As New QSSSystem.Databases.PERPAY.M_PAYROLL_MASTER(Nothing)
        _Record = Nothing
        _ErrorMessage = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPPMRecord
        _IsSearching = True
        Dim task As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        socket.SendCommand(task, New ServerCommandInfo(task, "03", "01", "00", "N", request.DI0SSNKey))
        While _IsSearching
            Application.DoEvents()
        End While
        errorMessage = _ErrorMessage
        If _Record Is Nothing Then Return ppm
        Return ppm.FromString(_Record, socket.ServerDataType)
    End Function

    Private Shared Sub ProcessPPMRecord(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPPMRecord
        If MH.strStatus = "03" Then _Record = _SCB.Records(0) Else _ErrorMessage = strInfo
        _IsSearching = False
    End Sub
End Class
