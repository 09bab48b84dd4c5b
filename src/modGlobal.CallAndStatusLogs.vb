' Keeps two appending text logs in the user's data folder: a server-call log written for each
' command a socket proxy sends, and a status-message log. Each log has a module-level StreamWriter
' that is opened on the first entry, kept open between entries, and flushed after each write. A
' header is written only when the file is first created. The view routines open a log in Notepad,
' and the delete routines close the writer before removing the file. SendCommand sets _CallerID
' around a send so that LogServerCall can credit the entry to that caller; status-log changes
' refresh the main form's menu.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Conversions
Imports TELTANORSystem.DateAndTimeRoutines
Imports TELTANORNetDatabases
Imports TELTANORSystem.StringRoutines
Imports TELTANORSystem.MathRoutines
Imports TELTANORSystem.ConfigFileRoutines
Imports TELTANORSystem.ApplicationSupport
Partial Module modGlobal

#Region "_CallLogging"
    ''' <summary>
    ''' Holds a value only while SendCommand runs; outside that span it is empty, so LogServerCall
    ''' falls back to a form name.
    ''' </summary>
    Private _CallerID As String = ""
#End Region
    ''' <summary>
    ''' Errors from the send are swallowed, so the caller gets no exception. The entry is written by
    ''' LogServerCall (in a Try block of its own), which the socket proxy calls for the command under this CallerID.
    ''' </summary>
    Friend Sub SendCommand(CallerID As String, ByRef SearchSocket As TELTANORSocketProxy, TI As TELTANORDataStructures.ServerTaskInfo, CI As TELTANORDataStructures.ServerCommandInfo)
        ' Set before the send because the proxy logs the command during SendCommand, and
        ' LogServerCall reads this field at that moment.
        _CallerID = CallerID
        Try
            SearchSocket.SendCommand(TI, CI)
        Catch ex As Exception
        End Try
        ' Reached even when the send fails, since the Catch swallows the error, so a later logged
        ' call is not credited to this caller.
        _CallerID = ""
    End Sub
    ''' <summary>
    ''' Joined at the start to each of the program's socket proxies (CommandSending): every command sent
    ''' is logged while call logging is on, under SendCommand's CallerID, else the name of the newest open form.
    ''' </summary>
    Friend Sub LogServerCall(SearchSocket As TELTANORSocketProxy, TI As TELTANORDataStructures.ServerTaskInfo, CI As TELTANORDataStructures.ServerCommandInfo)
        Try
            If _CallLogging Then
                ' Fallback order is the explicit ID, then the last form in OpenForms, then
                ' "EntryPoint" when no form is open. For example, with no ID set and forms A then
                ' B open, the entry is credited to B.
                Dim CallerID As String = If(_CallerID <> "", _CallerID, If(Application.OpenForms.Count > 0, Application.OpenForms(Application.OpenForms.Count - 1).Name, "EntryPoint"))
                ' One entry is the pipe- and dot-joined command fields on the first line, then a
                ' tab-indented second line holding the message passed through BReplace.
                AppendToCALLLog(CallerID & "|" &
                                SearchSocket.Server & "|" &
                                TI.Task_App & "." & TI.Task_Module & "." & TI.Task_Task & "." & CI.CMD & "." & CI.OPT & "." & CI.Status & "." & CI.RecordSize & "." & CI.NumberOfRecords & vbCrLf & vbTab &
                                BReplace(CI.Message, False))
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub AppendToCALLLog(entry As String)
        Try
            ' File.Exists is checked before the StreamWriter is created because opening in append
            ' mode creates the file, and the header would then never be written.
            If _CALLLogWriter Is Nothing Then
                Dim logFile As String = CallLogPath()
                Dim header As String = ""
                If Not File.Exists(logFile) Then header = "Date Time CallerID" & "|" & "SearchSocket.Server" & "|" & "Task_App" & "." & "Task_Module" & "." & "Task_Task" & "." & "CMD" & "." & "OPT" & "." & "Status" & "." & "RecordSize" & "." & "NumberOfRecords" & vbCrLf & vbTab & "Message"
                _CALLLogWriter = New StreamWriter(logFile, True)
                If header <> "" Then
                    _CALLLogWriter.WriteLine(header)
                    ' The dashed underline has the same length as the header text.
                    _CALLLogWriter.WriteLine(New String("-"c, header.Length))
                End If
            End If
            Dim formattedNow As String = FormatTELTANORDateString(Now, True)
            ' Each entry is prefixed with the current time from FormatTELTANORDateString and a
            ' space.
            _CALLLogWriter.WriteLine(formattedNow & " " & entry)
        Catch ex As Exception
        Finally
            'flush the data to disk
            If _CALLLogWriter IsNot Nothing Then
                ' The writer stays open, so flushing after each entry keeps the file on disk
                ' complete. This runs in Finally, so it also happens after a failed write.
                _CALLLogWriter.Flush()
            End If
        End Try
    End Sub
    Friend Sub ViewCallLogInNotepad()
        Try
            Dim logFile As String
            logFile = CallLogPath()
            ' Returns before looking up Notepad, so no editor is launched on a missing file.
            If Not File.Exists(logFile) Then
                MessageBox.Show(logFile & vbCrLf & "not found", "Log not found", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 400, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Exit Sub
            End If
            Dim notepadExe As String
            notepadExe = NotepadPath()
            ' An empty result means reading the setting threw; a non-empty path may still not
            ' exist on this machine.
            If notepadExe = "" OrElse Not File.Exists(notepadExe) Then
                MessageBox.Show("Notepad not found", "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Exit Sub
            End If
            ' Both paths are quoted so that spaces survive, and Shell returns without waiting for
            ' Notepad.
            Shell($"""{notepadExe}"" """ & CallLogPath() & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub DeleteCallLog()
        Try
            Dim spath As String = CallLogPath()
            If Not File.Exists(spath) Then
                Return
            End If
            ' The open writer holds the file, so it is closed first. Setting it to Nothing makes
            ' the next AppendToCALLLog open a fresh file and write the header again.
            If _CALLLogWriter IsNot Nothing Then
                Try
                    _CALLLogWriter.Close()
                Catch ex As Exception
                    'just let it go
                Finally
                    _CALLLogWriter = Nothing
                End Try
            End If
            ' Any failure to delete the file is swallowed by the outer Catch.
            File.Delete(spath)
        Catch ex As Exception
            Return
        End Try
    End Sub
    Friend Function CallLogPath() As String
        ' The log sits in the per-user data folder and is named after the application's friendly
        ' name, so each application gets its own file.
        Return TELTANORGlobal.TELTANORPathDataQCCUser & "\" & TELTANORGlobal.ApplicationFriendlyName & "_ServerCalls.log"
    End Function
    Friend Function NotepadPath() As String
        Dim retval As String = ""
        Try
            ' Uses the configured path when set, otherwise the given default. A failed read leaves
            ' "", which the view routines treat as not found.
            retval = TELTANORClass.Setting("NotepadPath", "c:\windows\system32\notepad.exe")
        Catch ex As Exception
        End Try
        Return retval
    End Function
    Private Sub CloseCallLog()  'function to force closure of the log file
        Try
            If _CALLLogWriter IsNot Nothing Then
                _CALLLogWriter.Close()
            End If
        Catch ex As Exception
        Finally
            ' Cleared in Finally, so even after a failed Close the next append opens a new writer
            ' instead of reusing a broken one.
            _CALLLogWriter = Nothing
        End Try
    End Sub
#Region "_StatusLogging"
    ''' <summary>
    ''' Turning logging off closes the writer; the menu is refreshed on every set. AppendToSTATUSLog
    ''' does not check this flag, so callers must.
    ''' </summary>
    Public Property STATUSLogging As Boolean
        Get
            Return _STATUSLogging
        End Get
        Set(value As Boolean)
            _STATUSLogging = value
            If Not value Then CloseSTATUSLog()
            EntryPoint._mainForm.UpdateStatusLogMenu()
        End Set
    End Property
    Friend Sub AppendToSTATUSLog(entry As String, CallerID As String)
        Try
            If _STATUSLogWriter Is Nothing Then
                Dim logFile As String = STATUSLogPath()
                Dim header As String = ""
                ' Same lazy-open and header rule as the call log, with a shorter header.
                If Not File.Exists(logFile) Then header = "Date Time CallerID" & "|" & "Msg"
                _STATUSLogWriter = New StreamWriter(logFile, True)
                If header <> "" Then
                    _STATUSLogWriter.WriteLine(header)
                    _STATUSLogWriter.WriteLine(New String("-"c, header.Length))
                End If
            End If
            Dim formattedNow As String = FormatTELTANORDateString(Now, True)
            ' The entry is written after CallerID even though it is the first argument.
            _STATUSLogWriter.WriteLine(formattedNow & " " & CallerID & "|" & entry)
        Catch ex As Exception
        Finally
            'flush the data to disk
            If _STATUSLogWriter IsNot Nothing Then
                _STATUSLogWriter.Flush()
            End If
            ' Runs after each append, including a failed one, so the menu reflects the log's
            ' current state.
            EntryPoint._mainForm.UpdateStatusLogMenu()
        End Try
    End Sub
    Friend Sub ViewSTATUSLogInNotepad()
        Try
            Dim logFile As String = STATUSLogPath()
            If Not File.Exists(logFile) Then
                MessageBox.Show(logFile & vbCrLf & "not found", "Log not found", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 400, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Exit Sub
            End If
            Dim notepadExe As String
            notepadExe = NotepadPath()
            If notepadExe = "" OrElse Not File.Exists(notepadExe) Then
                MessageBox.Show("Notepad not found", "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Exit Sub
            End If
            Shell($"""{notepadExe}"" """ & STATUSLogPath() & """", AppWinStyle.NormalFocus)
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub DeleteSTATUSLog()
        Try
            Dim spath As String = STATUSLogPath()
            ' Exits when there is no file, but Finally still refreshes the menu.
            If Not File.Exists(spath) Then Exit Sub
            If _STATUSLogWriter IsNot Nothing Then
                Try
                    _STATUSLogWriter.Close()
                Catch ex As Exception
                    'just let it go
                Finally
                    _STATUSLogWriter = Nothing
                End Try
            End If
            File.Delete(spath)
        Catch ex As Exception
        Finally
            ' Refreshes the menu whether the delete succeeded, failed or was skipped.
            EntryPoint._mainForm.UpdateStatusLogMenu()
        End Try
    End Sub
    Friend Function STATUSLogPath() As String
        Return TELTANORGlobal.TELTANORPathDataQCCUser & "\" & TELTANORGlobal.ApplicationFriendlyName & "_StatusMessage.log"
    End Function
    Private Sub CloseSTATUSLog()  'function to force closure of the log file
        Try
            If _STATUSLogWriter IsNot Nothing Then
                _STATUSLogWriter.Close()
            End If
        Catch ex As Exception
        Finally
            _STATUSLogWriter = Nothing
        End Try
    End Sub
#End Region
    Friend Enum ColorMode As Integer
        WindowsColors = 0
        BasicColors = 1
    End Enum
    Friend Enum PlacementMode As Integer
        ''' <summary>
        ''' Values are explicit and out of order, so code that stores or compares them relies on
        ''' these numbers, not on their position.
        ''' </summary>
        Enhanced = 2
        Standard = 1
    End Enum
    ''' <summary>
    ''' Public, unlike the other enums, with values running 0 to 5.
    ''' </summary>
    Public Enum Program_Modes As Integer
        Inspect = 0
        Change = 1
        AddNew = 2
        AddFrom = 3
        Delete = 4
        Lookup = 5
    End Enum
    ''' <summary>
    ''' Every field is a String, including Year and the numbers.
    ''' </summary>
    Friend Structure SalarySchedule
        Public District As String
        Public Year As String
        Public ScheduleNumber As String
        Public ModelNumber As String
        Public Name As String
        Public [Type] As String
        Public RFU As String
    End Structure
End Module
