' Stand-in for the framework's message box (a type of no namespace, so it comes before imported ones), whose Show also takes the button captions, width, font and
' alignment: it shows the WinForms message box with the same text, caption, buttons and icon.
Public Class MessageBox
    Public Shared Function Show(ByVal text As String, Optional ByVal caption As String = "", Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK,
                                Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None, Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                                Optional ByVal okText As String = "OK", Optional ByVal yesText As String = "Yes", Optional ByVal noText As String = "No",
                                Optional ByVal cancelText As String = "Cancel", Optional ByVal abortText As String = "Abort", Optional ByVal retryText As String = "Retry",
                                Optional ByVal ignoreText As String = "Ignore", Optional ByVal width As Integer = 0, Optional ByVal font As Font = Nothing,
                                Optional ByVal textAlign As ContentAlignment = ContentAlignment.TopLeft, Optional ByVal imageLayout As ImageLayout = ImageLayout.None) As DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon, defaultButton)
    End Function
End Class
