' Stand-in for the maker's TELTANORFormPrinter: "prints" a form as a PNG picture in the print output folder
' (App.config setting PrintOutputFolder, else "Print" under the current folder).
Imports System.Configuration
Imports System.Drawing.Imaging
Imports System.IO

Namespace TELTANORSystem.TELTANORNetBase
    Public Class TELTANORFormPrinter

        ' The picture is the client area with its controls; fullWindow adds the title bar, pIncludeUserInfo a
        ' line with the user and the time. printerName returns the file written. No dialog is shown here.
        Public Shared Function PrintForm(frm As Form, Optional fullWindow As Boolean = True, Optional pIncludeUserInfo As Boolean = True, Optional pShowPrintDialog As Boolean = False, Optional ByRef printerName As String = "") As Boolean
            Dim top As Integer = If(fullWindow, 24, 0)
            Dim size As Size = frm.ClientSize
            Using page As New Bitmap(size.Width, top + size.Height + If(pIncludeUserInfo, 20, 0)), client As New Bitmap(size.Width, size.Height)
                Using g As Graphics = Graphics.FromImage(client)
                    g.Clear(frm.BackColor)
                End Using
                DrawControls(frm, frm, client)
                Using g As Graphics = Graphics.FromImage(page)
                    g.Clear(Color.White)
                    If fullWindow Then
                        g.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, size.Width, top)
                        g.DrawString(frm.Text, SystemFonts.CaptionFont, SystemBrushes.ActiveCaptionText, 4, 4)
                    End If
                    g.DrawImage(client, 0, top)
                    If pIncludeUserInfo Then g.DrawString(TELTANORClass.UserName & "  " & Now.ToString("G"), SystemFonts.DefaultFont, Brushes.Black, 2, top + size.Height + 3)
                End Using
                printerName = OutputFile("", If(frm.Name = "", "Form", frm.Name), ".png")
                page.Save(printerName, ImageFormat.Png)
            End Using
            Return True
        End Function

        ' Draws parent's visible controls, back to front, at their places in frm's client area.
        Private Shared Sub DrawControls(frm As Form, parent As Control, bmp As Bitmap)
            For i As Integer = parent.Controls.Count - 1 To 0 Step -1
                Dim c As Control = parent.Controls(i)
                If Not c.Visible OrElse c.Width <= 0 OrElse c.Height <= 0 Then Continue For
                c.DrawToBitmap(bmp, New Rectangle(frm.PointToClient(parent.PointToScreen(c.Location)), c.Size))
                DrawControls(frm, c, bmp)
            Next
        End Sub

        ' A new file name in folder (the print output folder when blank), which is created if missing.
        Friend Shared Function OutputFile(folder As String, baseName As String, extension As String) As String
            If String.IsNullOrWhiteSpace(folder) Then folder = ConfigurationManager.AppSettings("PrintOutputFolder")
            If String.IsNullOrWhiteSpace(folder) Then folder = Path.Combine(Environment.CurrentDirectory, "Print")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, baseName & "_" & Now.ToString("yyyyMMdd_HHmmssfff") & extension)
        End Function
    End Class
End Namespace
