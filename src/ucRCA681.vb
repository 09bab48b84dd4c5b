' Builds a fixed-width request message from the single batch-number text box in this user control.
' Send reads the payload through the control instance held by EntryPoint._RCA681form and prefixes
' it with a header. The header holds the transaction type, eight spaces, the UserDiNo, UserSite
' and UserYear values left-padded with zeros, the sign-on block and a four-character payload
' length. Send then records the transaction type on EntryPoint. The control clears its field on
' load, accepts only digits and backspace, selects all text on entry, and reports visible
' "R"-tagged controls through GetRequiredFields.
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORNetShared.modTableNameConst

Public Class ucRCA681

    Public Shared ReadOnly Property MySize As System.Drawing.Size
        Get
            Return New System.Drawing.Size(260, 150)
        End Get
    End Property

    Public Sub ClearField()
        'clearing fields
        qtbBatchNo.Clear()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        'create the message to send

        Dim DiNo As String = UserDiNo.PadLeft(2, ChrW(AscW("0")))
        Dim Year As String = UserYear.PadLeft(2, ChrW(AscW("0")))
        Dim SiteNo As String = UserSite.PadLeft(4, ChrW(AscW("0")))

        Dim wsTELTANORTransactionType As String = "RCA681ST" & "." & "!PJSCH" & _
                                                 "." & "!PACT" & _
                                                 "         "

        Dim sSignonData As String = "USERNAMEPASSWORDACCOUNT1PP"

        '---- Build DATA
        Dim sData As String = EntryPoint._RCA681form.RCA681.GetData()
        ' The payload is always the 3-character batch field, so this length is 3, written in four
        ' characters with "0" fill.
        Dim MessageLength As String = GetFixedLengthString(sData.Length, 4, "0"c, False)
        ' The concatenation order fixes every field's position, and changing any piece's width
        ' shifts all later fields.
        msgSend = wsTELTANORTransactionType & Space(8) & DiNo & SiteNo & Year & sSignonData & MessageLength & sData
        ' The stored value includes the nine trailing spaces of the transaction type.
        EntryPoint.__LastStreamFile = wsTELTANORTransactionType

    End Sub

    Private Function GetData() As String

        Dim Data As New System.Text.StringBuilder(2000)

        ' The text is trimmed and then fixed at 3 characters with space fill.
        Data.Append(GetFixedLengthString(Trim(qtbBatchNo.Text), 3, " "c, True))

        Return Data.ToString

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbBatchNo.KeyPress
        ' Codes below 48 or above 57 fall outside '0' to '9' and are suppressed, so pasted-free
        ' typing leaves only digits.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        ' Backspace is re-allowed after the digit check has blocked it.
        If Asc(e.KeyChar) = Keys.Back Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA681_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()
        'returns controls which contains Tag = R 

        Dim Ctls As Control() = Nothing
        Dim Index As Integer = 0

        ' TeltanorLabel1 sits outside the group box, so it is never scanned. The result is Nothing
        ' when no control is tagged "R".
        For Each Ctl As Control In grpGroupBox.Controls
            ' Each nested test drops one kind of control: null tag, label, hidden control, or
            ' non-string tag.
            If Not Ctl.Tag Is Nothing Then
                If Not Ctl.GetType Is GetType(TELTANORLabel) Then
                    If Ctl.Visible Then
                        If Ctl.Tag.GetType Is GetType(String) Then
                            If Trim(CStr(Ctl.Tag)) = "R" Then
                                ' The array grows by one slot per match, so its length always
                                ' equals Index.
                                ReDim Preserve Ctls(Index)
                                Ctls(Index) = Ctl
                                Index += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return Ctls

    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbBatchNo.Enter
        'This subroutine selects all content of the text box
        Dim BoxTemp As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        ' TryCast yields Nothing for any other sender type, so those senders are ignored.
        If Not BoxTemp Is Nothing Then BoxTemp.SelectAll()
    End Sub

End Class
