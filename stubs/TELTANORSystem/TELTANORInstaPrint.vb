' Stand-in for the maker's TELTANORInstaPrint: collects lines of text and shows them in a window that can print
' them (a text file in the print output folder) or save them (a text file in FileSaveLocation).
Imports System.IO

Namespace TELTANORSystem
    Public Class TELTANORInstaPrint
        Private ReadOnly _Lines As New List(Of String)
        Private _Font As Font = New Font("Courier New", 10)
        Private _FormWidth As Integer = 800

        Public Property FileSaveLocation As String

        Public WriteOnly Property SetDefaultFontSize As Font
            Set(value As Font)
                _Font = value
            End Set
        End Property

        Public WriteOnly Property SetFormWidth As Integer
            Set(value As Integer)
                _FormWidth = value
            End Set
        End Property

        Public Sub ClearText()
            _Lines.Clear()
        End Sub

        ' indent is a number of leading spaces.
        Public Sub AddLine(text As String, indent As Integer)
            _Lines.Add(Space(Math.Max(0, indent)) & text)
        End Sub

        ' printNow True prints straight away; otherwise the lines are shown.
        Public Sub ShowInstaPrint(printNow As Boolean)
            Dim lines() As String = _Lines.ToArray()
            If printNow Then
                Print(lines)
                Return
            End If
            Dim frm As New Form() With {.Text = "InstaPrint", .Width = _FormWidth, .Height = 600, .StartPosition = FormStartPosition.CenterScreen}
            Dim box As New TextBox() With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = _Font, .Lines = lines}
            Dim bar As New ToolStrip()
            bar.Items.Add("Print", Nothing, Sub() Print(lines))
            bar.Items.Add("Save", Nothing, Sub() File.WriteAllLines(TELTANORNetBase.TELTANORFormPrinter.OutputFile(If(FileSaveLocation, "").Trim(), "InstaPrint", ".txt"), lines))
            frm.Controls.AddRange(New Control() {box, bar})
            frm.Show()
        End Sub

        Private Shared Sub Print(lines() As String)
            File.WriteAllLines(TELTANORNetBase.TELTANORFormPrinter.OutputFile("", "InstaPrint", ".txt"), lines)
        End Sub
    End Class
End Namespace
