''' <summary>A "please wait" window shown while a long request runs.</summary>
Public Class frmWait
End Class
