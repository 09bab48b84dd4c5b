''' <summary>
''' The report host: shows the report panel its tree node names and submits its request as a job.
''' </summary>
Public Class frmReport
    Inherits System.Windows.Forms.Form

End Class
