' Builds a fixed-width request carrying a date range taken from two date pickers in this user
' control. Send gets the payload from the control instance held by EntryPoint._RCA730form and
' prefixes it with a header. The header holds the transaction type, eight spaces, the UserDiNo,
' UserSite and UserYear values left-padded with zeros, the sign-on block and a four-character
' length. Send then stores the transaction type on EntryPoint. The control clears both dates on
' load and lists the visible "R"-tagged controls in its group box through GetRequiredFields.
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORNetShared.modTableNameConst

Public Class ucRCA730

    Public Shared ReadOnly Property MySize As System.Drawing.Size
        Get
            Return New System.Drawing.Size(388, 186)
        End Get
    End Property

    Public Sub ClearField()
        'clearing fields
        qdpRangeFrom.ClearDate()
        qdpRangeTo.ClearDate()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        'create the message to send

        Dim DiNo As String = UserDiNo.PadLeft(2, ChrW(AscW("0")))
        Dim Year As String = UserYear.PadLeft(2, ChrW(AscW("0")))
        Dim SiteNo As String = UserSite.PadLeft(4, ChrW(AscW("0")))

        Dim wsTELTANORTransactionType As String = "RCA730ST" & "." & "!PJSCH" & _
                                                  "." & "!PACT" & _
                                                  "         "

        Dim sSignonData As String = "USERNAMEPASSWORDACCOUNT1PP"

        '---- Build DATA
        Dim sData As String = EntryPoint._RCA730form.RCA730.GetData()
        ' The payload is 8 + 2 + 8 = 18 characters, so this field carries 18 in four characters
        ' with "0" fill.
        Dim MessageLength As String = GetFixedLengthString(sData.Length, 4, "0"c, False)
        ' Field order and widths here set the positions the message is read by, so any change
        ' shifts everything after it.
        msgSend = wsTELTANORTransactionType & Space(8) & DiNo & SiteNo & Year & sSignonData & MessageLength & sData
        EntryPoint.__LastStreamFile = wsTELTANORTransactionType

    End Sub

    Private Function GetData() As String

        Dim Data As New System.Text.StringBuilder(2000)

        ' The on-screen date is turned into MMDDYYYY text and held at exactly 8 characters with
        ' space fill.
        Data.Append(GetFixedLengthString(getMMDDYYYYFromDate(qdpRangeFrom.DateOnScreen), 8, " "c, True))

        ' The two-space gap places the from-date at payload offset 0 and the to-date at offset 10.
        Data.Append(Space(2))
        Data.Append(GetFixedLengthString(getMMDDYYYYFromDate(qdpRangeTo.DateOnScreen), 8, " "c, True))

        Return Data.ToString

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Any key outside '0' to '9' is suppressed, then backspace is let through again.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = Keys.Back Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA730_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()
        'returns controls which contains Tag = R 

        Dim Ctls As Control() = Nothing
        Dim Index As Integer = 0

        ' Only direct children of the group box are scanned, and the result stays Nothing when
        ' none qualify.
        For Each Ctl As Control In grpGroupBox.Controls
            If Not Ctl.Tag Is Nothing Then
                If Not Ctl.GetType Is GetType(TELTANORLabel) Then
                    If Ctl.Visible Then
                        If Ctl.Tag.GetType Is GetType(String) Then
                            If Trim(CStr(Ctl.Tag)) = "R" Then
                                ' The array grows one slot per accepted control, keeping its
                                ' length equal to Index.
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

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        'This subroutine selects all content of the text box
        Dim BoxTemp As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        ' Senders that are not TELTANORTextBox instances come back Nothing from TryCast and are
        ' skipped.
        If Not BoxTemp Is Nothing Then BoxTemp.SelectAll()
    End Sub

End Class
