' Stand-in for the maker's TELTANORLabel: a Label that turns OnFocusForeColor, with a dashed border, while the control it labels has the focus.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORLabel
        Inherits Label

        Private _Focused As Boolean
        Private _NormalForeColor As Color

        Public Property WillDrawBorder As Boolean
        Public Property BorderColor As Color = Color.Blue
        Public Property BorderDashStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Dash
        Public Property BorderWidth As Single = 1.3!
        Public Property OnFocusForeColor As Color = Color.Blue

        ' The labelled control is the next one in the parent's tab order.
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Dim buddy As Control = If(Parent Is Nothing, Nothing, Parent.GetNextControl(Me, True))
            If buddy Is Nothing Then Return
            AddHandler buddy.Enter, Sub() SetFocused(True)
            AddHandler buddy.Leave, Sub() SetFocused(False)
        End Sub

        Private Sub SetFocused(value As Boolean)
            If value = _Focused Then Return
            If value Then _NormalForeColor = ForeColor
            ForeColor = If(value, OnFocusForeColor, _NormalForeColor)
            _Focused = value
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not (_Focused AndAlso WillDrawBorder) Then Return
            Using p As New Pen(BorderColor, BorderWidth) With {.DashStyle = BorderDashStyle}
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class
End Namespace
