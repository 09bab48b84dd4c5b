''' <summary>
''' Colour picker of the sixteen basic hatch colours; modGlobal takes its default hatch colours
''' from SixteenBasicColors.
''' </summary>
Public Class frm16ColorPicker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Light colours that keep black text readable. Indices 2, 6, 9, 13 and 15 match the default
    ''' hatch colours (light blue, light green, orange, light pink, yellow).
    ''' </summary>
    Public Shared ReadOnly SixteenBasicColors() As Color = {
        Color.White, Color.Gainsboro, Color.LightBlue, Color.LightSkyBlue,
        Color.PaleTurquoise, Color.Aquamarine, Color.LightGreen, Color.PaleGreen,
        Color.Khaki, Color.Orange, Color.LightSalmon, Color.PeachPuff,
        Color.Plum, Color.LightPink, Color.Lavender, Color.Yellow}

End Class
