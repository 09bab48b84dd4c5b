Imports System.IO

' Stand-in for the framework's global helpers: the user's data folder (a setting of the program's
' App.config), the application name, the progress display and the icon store (blank placeholder icons).
Namespace TELTANORSystem.TELTANORNetBase

    Public Module TELTANORGlobal
        Public TELTANORPathDataQCCUser As String = Path.GetFullPath(TELTANORClass.Setting("UserDataFolder", "QCCUser"))
        Public ApplicationFriendlyName As String = TELTANORClass.Setting("ApplicationFriendlyName", "SolteZa")
        ''' <summary>The last text ShowProgress was given; "" once CloseProgress ran.</summary>
        Public ProgressMessage As String = ""
        Private _BlankIcon As Icon

        Public Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer, ByVal showBar As Boolean, ByVal allowCancel As Boolean, ByVal style As Integer)
            ProgressMessage = message
        End Sub

        Public Sub CloseProgress()
            ProgressMessage = ""
        End Sub

        Public Function GetTELTANORIcon(ByVal name As String) As Icon
            If _BlankIcon Is Nothing Then
                Using bmp As New Bitmap(16, 16)
                    _BlankIcon = Icon.FromHandle(bmp.GetHicon())
                End Using
            End If
            Return _BlankIcon
        End Function
    End Module
End Namespace
