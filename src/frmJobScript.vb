''' <summary>Shows the job script the server returned for the last submitted job.</summary>
Public Class frmJobScript

    Public Property RichText() As String
        Get
            Return RichTextBox1.Text
        End Get
        Set(ByVal value As String)
            RichTextBox1.Text = value
        End Set
    End Property

    ' Closing only hides the window, so the default instance keeps the script for the next Show.
    Private Sub frmJobScript_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
