Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in server: the PERS commands (HRCART) whose key or update is not a plain record key: PERS
' transactions (03/03 read, 04/03 replace a period's rows), retirement-master names of every district
' (03/01), PERS ID cross reference (04/05 with delete, 03/11), the CalPERS XML files (07/05 list, 07/06
' file text) and the PERS import (13/02 verify or post a batch of lines).
Namespace StandIn

    Public Class PERSCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRCART.03.03", AddressOf GetPERSTrans)
            server.AddCommand("HRCART.04.03", AddressOf UpdatePERSTrans)
            server.AddCommand("HRCART.03.01", AddressOf GetAllNames)
            server.AddCommand("HRCART.04.05", AddressOf UpdateIDXref)
            server.AddCommand("HRCART.03.11", AddressOf GetIDXrefByID)
            server.AddCommand("HRCART.07.05", AddressOf GetXMLs)
            server.AddCommand("HRCART.07.06", AddressOf GetXMLFile)
            server.AddCommand("HRCART.13.02", AddressOf VerifyOrPostImport)
        End Sub

        ' District as a number, so "01", "001" and "01 " match.
        Private Shared Function SameDi(ByVal a As String, ByVal b As String) As Boolean
            Return Val(a) = Val(b)
        End Function

        ' district3 ssn9 year4 month2 status2: the rows of that reporting period (D_PERS_TRANS: di3 ssn9 ssn0 1 year2 month2).
        Private Function GetPERSTrans(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim m As String = c.Message
            Return s.Records(c, s.Table("D_PERS_TRANS").Where(Function(r) IsPeriod(r, Mid(m, 1, 3), Mid(m, 4, 9), Mid(m, 13, 4), Mid(m, 17, 2))).ToList())
        End Function

        Private Shared Function IsPeriod(ByVal r As String, ByVal di As String, ByVal ssn As String, ByVal year As String, ByVal month As String) As Boolean
            Return SameDi(Mid(r, 1, 3), di) AndAlso Mid(r, 4, 9) = ssn AndAlso Mid(r, 14, 2) = Right(year, 2) AndAlso Val(Mid(r, 16, 2)) = Val(month)
        End Function

        ' Header district3 ssn9 year4 month2 count3 + 20 spaces, then the period's rows: they replace the stored ones.
        Private Function UpdatePERSTrans(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim m As String = c.Message
            Dim size As Integer = TELTANORSystem.Databases.RETSYS.D_PERS_TRANS.GetSize(s.ServerDataType) + If(s.ServerDataType = "MPE", 10, 0)
            Dim recs As New List(Of String)
            For p As Integer = 42 To m.Length Step size
                recs.Add(Mid(m, p, size))
            Next
            If recs.Count <> Val(Mid(m, 19, 3)) Then Return s.Done(c, "04", "Record count does not match")
            Dim tbl As List(Of String) = s.Table("D_PERS_TRANS")
            For Each r As String In recs
                tbl.RemoveAll(Function(x) Left(x, 19) = Left(r, 19))
            Next
            tbl.AddRange(recs)
            s.SaveTable("D_PERS_TRANS")
            Return s.Done(c, "03", "")
        End Function

        ' 34 characters: ssn at 4, status at 13: the names of that status in every district (D_RET_MASTER: ssn9 ... status at 33).
        Private Function GetAllNames(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim m As String = c.Message
            Return s.Records(c, s.Table("D_RET_MASTER").Where(Function(r) Left(r, 9) = Mid(m, 4, 9) AndAlso Mid(r, 33, 1) = Mid(m, 13, 1)).ToList())
        End Function


        ' ssn9 + 20 spaces, then the record; a blank record deletes the employee's ID.
        Private Function UpdateIDXref(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim rec As String = Mid(c.Message, 30)
            If Trim(rec) = "" Then s.Remove("D_PERS_ID_XREF", Left(c.Message, 9)) Else s.Store("D_PERS_ID_XREF", rec, 9)
            Return s.Done(c, "03", "")
        End Function

        ' PERS ID 10: the employee holding it (D_PERS_ID_XREF: ssn9 ssn0 1 id10).
        Private Function GetIDXrefByID(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Return s.Records(c, s.Table("D_PERS_ID_XREF").Where(Function(r) Mid(r, 11, 10) = Left(c.Message, 10)).ToList())
        End Function


        ' type1 year-or-district2 ...: the files of PERSXML rows (type1 year-or-district2, then the 140-character file record).
        Private Function GetXMLs(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Return s.Records(c, s.Find("PERSXML", Left(c.Message, 3)).Select(Function(r) Mid(r, 4)).ToList())
        End Function

        ' mode1 PERyymmX8: the file's text as length-prefixed lines (PERSXMLFILE rows: mode1 PERyymmX8 text).
        Private Function GetXMLFile(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Return s.Records(c, s.Find("PERSXMLFILE", Left(c.Message, 9)).Select(Function(r) Mid(r, 10)).ToList())
        End Function
        ' format3 district3 yy2 month2 count3 post1 (Y post, N verify) continue1 title30 + 20 spaces, then the
        ' lines, each as wide as the format's fields (PERS_IMPORT_META FF rows). Verify answers one 80-character
        ' result a line (ssn9, Y/N, message50): the SSN field must be 9 digits, S and Z fields numbers.
        ' Post keeps the lines in PERS_IMPORT (format, district, yy, month, line) and answers the job number.
        Private Function VerifyOrPostImport(ByVal s As HRServer, ByVal t As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim m As String = c.Message
            Dim fields = s.Table("PERS_IMPORT_META").Where(Function(r) Left(r, 2) = "FF" AndAlso Mid(r, 4, 3) = Left(m, 3)).ToList()
            Dim width As Integer = fields.Sum(Function(r) CInt(Mid(r, 13, 4)))
            Dim count As Integer = CInt(Mid(m, 11, 3))
            Dim lines As New List(Of String)
            For n As Integer = 0 To count - 1
                lines.Add(Mid(m, 66 + n * width, width).PadRight(width))
            Next
            If Mid(m, 14, 1) = "Y" Then
                For Each l As String In lines
                    s.Table("PERS_IMPORT").Add(Mid(m, 1, 10) & l)
                Next
                s.SaveTable("PERS_IMPORT")
                Return s.Done(c, "03", " #J" & (s.Table("PERS_IMPORT").Count + 1000).ToString)
            End If
            Dim results As New System.Text.StringBuilder
            For Each l As String In lines
                Dim ssn As String = "", msg As String = ""
                For Each f As String In fields
                    Dim v As String = Mid(l, CInt(Mid(f, 8, 4)), CInt(Mid(f, 13, 4)))
                    If Trim(Mid(f, 23, 10)) = "SSN" Then
                        ssn = v
                        If Not System.Text.RegularExpressions.Regex.IsMatch(v, "^[0-9]{9}$") Then msg = "Invalid SSN"
                    ElseIf "SZ".Contains(Left(Mid(f, 18, 4), 1)) AndAlso Not IsNumeric(v) AndAlso msg = "" Then
                        msg = Trim(Mid(f, 34, 30)) & " is not a number"
                    End If
                Next
                results.Append((ssn.PadRight(9).Substring(0, 9) & If(msg = "", "Y", "N") & msg.PadRight(50)).PadRight(80))
            Next
            Return New List(Of HRServer.Reply) From {New HRServer.Reply(c.CMD, c.OPT, "02", results.ToString, 80, lines.Count), New HRServer.Reply(c.CMD, c.OPT, "03", "", 0, 0)}
        End Function
    End Class
End Namespace
