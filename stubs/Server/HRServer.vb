Imports System.IO
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in for the HR server behind the framework's sockets. It keeps one table per record type as a
' text file (one fixed-width record a line) in a data folder, seeded from stubs/data, and answers each
' command by the command tables commands*.txt: Module.Cmd.Opt -> operation, table and key positions.
' Commands whose message is not a plain key or record list have a handler of their own (AddCommand).
Namespace StandIn

    Public Class HRServer

        Public Class Reply
            Public Cmd As String
            Public Opt As String
            Public Status As String
            Public Info As String
            Public RecordSize As Integer
            Public NumberOfRecords As Integer

            Public Sub New(ByVal cmd As String, ByVal opt As String, ByVal status As String, ByVal info As String, Optional ByVal recordSize As Integer = 0, Optional ByVal numberOfRecords As Integer = 0)
                Me.Cmd = cmd
                Me.Opt = opt
                Me.Status = status
                Me.Info = If(info, "")
                Me.RecordSize = recordSize
                Me.NumberOfRecords = numberOfRecords
            End Sub
        End Class

        ''' <summary>One row of a command table (commands*.txt).</summary>
        Public Class CommandRow
            Public Operation As String
            Public Table As String
            Public KeyStart As Integer
            Public KeyLength As Integer
            Public RecordStart As Integer
            Public RecordKeyLength As Integer
        End Class

        Public Delegate Function CommandHandler(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of Reply)

        Public ReadOnly DataFolder As String
        Public ServerDataType As String = "QDBI"
        Private _Tables As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
        Private _Commands As New Dictionary(Of String, CommandRow)(StringComparer.OrdinalIgnoreCase)
        Private _Handlers As New Dictionary(Of String, CommandHandler)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly CommandLog As New List(Of String)

        ''' <summary>Opens the data folder, first copying the seed files into it where it has none.</summary>
        Public Sub New(ByVal dataFolder As String, ByVal seedFolder As String, ByVal serverDataType As String)
            Me.DataFolder = dataFolder
            If serverDataType <> "" Then Me.ServerDataType = serverDataType
            Directory.CreateDirectory(dataFolder)
            If seedFolder <> "" AndAlso Directory.Exists(seedFolder) Then
                For Each f As String In Directory.GetFiles(seedFolder)
                    Dim target As String = Path.Combine(dataFolder, Path.GetFileName(f))
                    If Not File.Exists(target) Then File.Copy(f, target)
                Next
            End If
            LoadCommandTable()
            ServerHandlers.Register(Me)
        End Sub

        Private Sub LoadCommandTable()
            For Each line As String In Directory.GetFiles(DataFolder, "commands*.txt").SelectMany(Function(f) File.ReadAllLines(f))
                If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
                Dim p() As String = line.Split("|"c)
                Dim row As New CommandRow
                row.Operation = p(1).Trim
                row.Table = p(2).Trim
                row.KeyStart = If(p.Length > 3, CInt(p(3)), 0)
                row.KeyLength = If(p.Length > 4, CInt(p(4)), 0)
                row.RecordStart = If(p.Length > 5, CInt(p(5)), 0)
                row.RecordKeyLength = If(p.Length > 6, CInt(p(6)), row.KeyLength)
                _Commands(p(0).Trim) = row
            Next
        End Sub

        Public Sub AddCommand(ByVal commandKey As String, ByVal handler As CommandHandler)
            _Handlers(commandKey) = handler
        End Sub

        ''' <summary>The lines of a table, read from its file the first time.</summary>
        Public Function Table(ByVal name As String) As List(Of String)
            If Not _Tables.ContainsKey(name) Then
                Dim f As String = Path.Combine(DataFolder, name & ".txt")
                _Tables(name) = If(File.Exists(f), File.ReadAllLines(f).Where(Function(l) l <> "").ToList(), New List(Of String))
            End If
            Return _Tables(name)
        End Function

        Public Sub SaveTable(ByVal name As String)
            File.WriteAllLines(Path.Combine(DataFolder, name & ".txt"), Table(name))
        End Sub

        ''' <summary>Records of a table whose key prefix starts with key (blanks at the end of key ignored).</summary>
        Public Function Find(ByVal name As String, ByVal key As String) As List(Of String)
            Dim k As String = key.TrimEnd()
            Return Table(name).Where(Function(r) r.StartsWith(k)).ToList()
        End Function

        ''' <summary>Adds the record, or replaces the one with the same key of keyLength characters.</summary>
        Public Sub Store(ByVal name As String, ByVal record As String, ByVal keyLength As Integer)
            Dim t As List(Of String) = Table(name)
            Dim key As String = Left(record, keyLength)
            Dim i As Integer = t.FindIndex(Function(r) Left(r, keyLength) = key)
            If i >= 0 Then t(i) = record Else t.Add(record)
            SaveTable(name)
        End Sub

        Public Function Remove(ByVal name As String, ByVal key As String) As Integer
            Dim n As Integer = Table(name).RemoveAll(Function(r) r.StartsWith(key))
            SaveTable(name)
            Return n
        End Function

        ''' <summary>Answers one command: the handler or command-table row for App.Module.Cmd.Opt or Module.Cmd.Opt.</summary>
        Public Function Execute(ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of Reply)
            Dim shortKey As String = task.Task_Module & "." & command.CMD & "." & command.OPT
            Dim fullKey As String = task.Task_App & "." & shortKey
            CommandLog.Add(fullKey & "|" & command.Message)
            Try
                For Each k As String In {fullKey, shortKey}
                    If _Handlers.ContainsKey(k) Then Return _Handlers(k)(Me, task, command)
                Next
                For Each k As String In {fullKey, shortKey}
                    If _Commands.ContainsKey(k) Then Return RunRow(_Commands(k), command)
                Next
                Return Done(command, "04", "Unknown command " & fullKey)
            Catch ex As Exception
                Return Done(command, "04", "Server error: " & ex.Message)
            End Try
        End Function

        Private Function RunRow(ByVal row As CommandRow, ByVal command As ServerCommandInfo) As List(Of Reply)
            Dim msg As String = command.Message
            Select Case row.Operation
                Case "read"
                    Return Records(command, Find(row.Table, Mid(msg, row.KeyStart + 1, row.KeyLength)))
                Case "list"
                    Return Records(command, Table(row.Table).ToList())
                Case "table"
                    Return Records(command, Table(Mid(msg, row.KeyStart + 1, row.KeyLength).Trim).ToList())
                Case "store"
                    Store(row.Table, Mid(msg, row.RecordStart + 1), row.RecordKeyLength)
                    Return Done(command, "03", "")
                Case "delete"
                    Remove(row.Table, Mid(msg, row.KeyStart + 1, row.KeyLength))
                    Return Done(command, "03", "")
            End Select
            Return Done(command, "04", "Unknown operation " & row.Operation)
        End Function

        ''' <summary>A reply of one message a record, then the end: "03", or "04" "No data found" for none.</summary>
        Public Function Records(ByVal command As ServerCommandInfo, ByVal recs As List(Of String)) As List(Of Reply)
            If recs.Count = 0 Then Return Done(command, "04", "No data found")
            Dim size As Integer = recs.Max(Function(r) r.Length)
            Dim replies As List(Of Reply) = recs.Select(Function(r) New Reply(command.CMD, command.OPT, "02", r.PadRight(size), size, 1)).ToList()
            replies.Add(New Reply(command.CMD, command.OPT, "03", "", size, recs.Count))
            Return replies
        End Function

        Public Function Done(ByVal command As ServerCommandInfo, ByVal status As String, ByVal info As String) As List(Of Reply)
            Return New List(Of Reply) From {New Reply(command.CMD, command.OPT, status, info, info.Length, 0)}
        End Function
    End Class
End Namespace
