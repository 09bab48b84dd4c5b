' Draws each grid row's number in its row header, zero-padded to the digit count of the row total,
' and widens the header when the number does not fit.
Imports TELTANORSystem.GUI

Class uctlTELTANORNetGridNumbered
    Inherits TELTANORSystem.GUI.Controls.TELTANORGridNET
    Public Sub New()
        MyBase.New()
    End Sub

#Region "Members"
    Protected Overrides Sub OnRowPostPaint(ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Dim rowIDX = (e.RowIndex + 1).ToString
        ' With 120 rows, row index 4 becomes "005".
        While rowIDX.Length < Me.RowCount.ToString.Length
            rowIDX = "0" & rowIDX
        End While

        Dim sz = e.Graphics.MeasureString(rowIDX, Me.Font)

        ' The header only ever grows, to the text width plus 20 pixels.
        If Me.RowHeadersWidth < CInt(sz.Width + 20) Then
            Me.RowHeadersWidth = CInt(sz.Width + 20)
        End If


        Dim b As Brush = SystemBrushes.ControlText

        ' The number is drawn 15 pixels in from the row's left edge and centred vertically before
        ' the base handler runs.
        e.Graphics.DrawString(rowIDX, (Me.Font), b,
                                             e.RowBounds.Location.X + 15,
                                             (e.RowBounds.Location.Y + ((e.RowBounds.Height - sz.Height) / 2)))

        MyBase.OnRowPostPaint(e)
    End Sub 'OnRowPostPaint()
#End Region 'Members
End Class
