Imports System.IO

' Stand-in for the framework's global helpers: the user's data folder (a setting of the program's
' App.config), the application name, the progress display and the icon store (blank placeholder icons).
Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORGlobal
        Public Shared TELTANORPathDataQCCUser As String = Path.GetFullPath(TELTANORClass.Setting("UserDataFolder", "QCCUser"))
        Public Shared ApplicationFriendlyName As String = TELTANORClass.Setting("ApplicationFriendlyName", "SolteZa")
        ''' <summary>The last text ShowProgress was given; "" once CloseProgress ran.</summary>
        Public Shared ProgressMessage As String = ""
        Private Shared _BlankIcon As Icon

        Public Shared Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer, ByVal showBar As Boolean, ByVal allowCancel As Boolean, ByVal style As Integer)
            ProgressMessage = message
        End Sub

        Public Shared Sub CloseProgress()
            ProgressMessage = ""
        End Sub

        Public Shared Function GetTELTANORIcon(ByVal name As String) As Icon
            If _BlankIcon Is Nothing Then
                Using bmp As New Bitmap(16, 16)
                    _BlankIcon = Icon.FromHandle(bmp.GetHicon())
                End Using
            End If
            Return _BlankIcon
        End Function
    End Class
End Namespace
