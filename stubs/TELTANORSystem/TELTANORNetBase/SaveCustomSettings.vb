Imports System.IO

' Stand-in for the framework's per-user form and grid settings (a module: its members are also used
' unqualified): a form's place and size, a grid's column widths, order and sort, each kept as a small
' text file in the user's Settings folder.
Namespace TELTANORSystem.TELTANORNetBase

    Public Module SaveCustomSettings

        Private Function SettingsFile(ByVal key As String) As String
            Dim folder As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "Settings")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, key & ".txt")
        End Function

        Private Function ReadSettings(ByVal key As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)
            Dim f As String = SettingsFile(key)
            If File.Exists(f) Then
                For Each line As String In File.ReadAllLines(f)
                    Dim i As Integer = line.IndexOf("="c)
                    If i > 0 Then d(line.Substring(0, i)) = line.Substring(i + 1)
                Next
            End If
            Return d
        End Function

        Private Sub WriteSettings(ByVal key As String, ByVal d As Dictionary(Of String, String))
            File.WriteAllLines(SettingsFile(key), d.Select(Function(kv) kv.Key & "=" & kv.Value).ToArray())
        End Sub

        ''' <summary>Puts the form where it was last saved, or gives it the default size.</summary>
        Public Sub LoadFormSettings(ByVal form As Form, ByVal defaultWidth As Integer, ByVal defaultHeight As Integer, ByVal suffix As String)
            Dim d As Dictionary(Of String, String) = ReadSettings("Form_" & form.Name & suffix)
            Dim r As Rectangle = Rectangle.Empty
            If d.ContainsKey("Bounds") Then
                Dim p() As Integer = d("Bounds").Split(","c).Select(Function(x) CInt(x)).ToArray()
                r = New Rectangle(p(0), p(1), p(2), p(3))
            End If
            If r.Width > 0 AndAlso Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(r)) Then
                form.StartPosition = FormStartPosition.Manual
                form.Bounds = r
                If d.ContainsKey("State") AndAlso d("State") = "Maximized" Then form.WindowState = FormWindowState.Maximized
            Else
                form.Size = New Size(defaultWidth, defaultHeight)
            End If
        End Sub

        Public Sub SaveFormSettings(ByVal form As Form, ByVal suffix As String)
            Dim r As Rectangle = If(form.WindowState = FormWindowState.Normal, form.Bounds, form.RestoreBounds)
            Dim d As New Dictionary(Of String, String)
            d("Bounds") = String.Join(",", r.X, r.Y, r.Width, r.Height)
            d("State") = If(form.WindowState = FormWindowState.Maximized, "Maximized", "Normal")
            WriteSettings("Form_" & form.Name & suffix, d)
        End Sub

        ''' <summary>Keeps the grid's column widths, column order and sorted column, as asked.</summary>
        Public Sub SaveGridSettings(ByVal grid As DataGridView, ByVal widths As Boolean, ByVal order As Boolean, ByVal sort As Boolean, ByVal name As String)
            Dim d As New Dictionary(Of String, String)
            For Each c As DataGridViewColumn In grid.Columns
                If widths Then d("Width." & c.Name) = CStr(c.Width)
                If order Then d("Order." & c.Name) = CStr(c.DisplayIndex)
            Next
            If sort AndAlso grid.SortedColumn IsNot Nothing Then d("Sort") = grid.SortedColumn.Name & "," & grid.SortOrder.ToString()
            WriteSettings("Grid_" & name, d)
        End Sub

        Public Sub LoadGridSettings(ByVal grid As DataGridView, ByVal widths As Boolean, ByVal order As Boolean, ByVal sort As Boolean, ByVal name As String)
            Dim d As Dictionary(Of String, String) = ReadSettings("Grid_" & name)
            For Each c As DataGridViewColumn In grid.Columns
                If widths AndAlso d.ContainsKey("Width." & c.Name) Then c.Width = CInt(d("Width." & c.Name))
                If order AndAlso d.ContainsKey("Order." & c.Name) Then c.DisplayIndex = Math.Min(CInt(d("Order." & c.Name)), grid.Columns.Count - 1)
            Next
            If sort AndAlso d.ContainsKey("Sort") Then
                Dim p() As String = d("Sort").Split(","c)
                If grid.Columns.Contains(p(0)) Then
                    Try
                        grid.Sort(grid.Columns(p(0)), If(p(1) = "Descending", System.ComponentModel.ListSortDirection.Descending, System.ComponentModel.ListSortDirection.Ascending))
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End If
        End Sub
    End Module
End Namespace
