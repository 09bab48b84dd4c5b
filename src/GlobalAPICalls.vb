''' <summary>
''' Static helpers that read the logged-on district and web API address from TELTANORClass and hand
''' the address and user name to the REST client's base-URL setup. InitializeRestClientBaseUrl
''' reports any failure in a message box and returns False instead of throwing.
''' </summary>
Public Class GlobalAPICalls
    Private Sub New()
        MyBase.New()
    End Sub

    Public Shared Function GetLogonDistrict() As String
        Return TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
    End Function

    Public Shared Function GetLogonDistrictAsInteger() As Integer
        ' Convert.ToInt32 returns 0 for Nothing but throws on non-numeric text.
        Return Convert.ToInt32(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo)
    End Function

    Public Shared Function GetDistrictAsInteger(diNo As String) As Integer
        Return Convert.ToInt32(diNo)
    End Function


    Public Shared Function InitializeRestClientBaseUrl() As Boolean
        Dim webApiUrl As String = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.WEBAPIURL)

        ' Checked after Trim and lower-casing, so " NOT SET " is also rejected.
        If webApiUrl.Length < 1 = True Or
            webApiUrl.ToLower = "https://webapi.example/api" = True Or
            webApiUrl.ToLower = "not set" = True Then


            MessageBox.Show("Failed login to the API, Please contact your IT staff if you feel this is an error. " & vbCrLf & "WEBAPIURL: " & webApiUrl)

            Return False
        End If
        ' The configured URL is validated first; a debugger session can then swap it for the local
        ' instance.
        If Debugger.IsAttached Then
            Dim result As DialogResult = MessageBox.Show("Connect to local WebAPI instance?", "Web API", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                webApiUrl = "https://localhost:5443/api"
            End If
        End If

        Try
            ' Any exception here becomes a False result with its message shown.
            TELTANORNetRestClients.Globals.GlobalAPICalls.SetBaseUrl(webApiUrl, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)
        Catch ex As Exception

            MessageBox.Show("Failed login to the API, Please contact your IT staff if you feel this is an error. " & vbCrLf & vbCrLf & "Exception: " & ex.Message)
            Return False
        End Try

        Return True
    End Function

End Class
