Imports System.Text
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.QSSMIScreen

Public Class ucRCA610

    '---------------------------------------------------------------------------------
    'Name:           ucRCA610
    'Description:    Message selection section for RCA610
    'Created:        08/01/2016
    '---------------------------------------------------------------------------------
    Public Shared ReadOnly Property MySize() As Size
        Get
            ' Must match the control size set in InitializeComponent.
            Return New Size(575, 253)
        End Get
    End Property

    '---------------------------------------------------------------------------------
    '							Form Level Event Routines
    '---------------------------------------------------------------------------------
    Private Sub ucRCA610_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set up controls on load event
        qlDiName.Text = ""
        modGlobal.LoadDistrictDropdown(qcbDistricts, True, False)
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name label.
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    Public Sub ClearField()
        'Purpose:  Clears all screen fields  
        qtxtReportName.Clear()
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        UcCommentTypes1.ClearField()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
        qcboSortBy.SelectedIndex = 0
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        'Purpose: Completes the message to be sent to the host

        'First build message header info
        Dim msgHeader As String = "00"           'Set message type to Inquiry/Response
        Dim diNo As String = UserDiNo.PadLeft(3, "0"c)
        Dim year As String = getFullYear(UserYear)
        Dim site As String = UserSite.PadLeft(4, "0"c)
        Dim blanks37 As String = Space(37)

        'Next build program ID and stream file
        Dim programID As String = "RCA610ST.!PJSCH.!PACT         "   'Override the ID
        ' Send is Shared, so it reads the live panel through EntryPoint rather than Me.
        Dim stream As String = EntryPoint._RCA610form.RCA610.GetData()

        'Assemble msgSend and save the stream file
        msgSend = msgHeader & diNo & year & site & blanks37 & programID & stream
        ' Keeps the program ID so the caller can see which stream was last sent.
        EntryPoint.__LastStreamFile = programID
    End Sub

    Private Function GetData() As String
        'Purpose: Returns the data portion of the inquiry.
        Dim mystring As New StringBuilder(2000)

        ' The stream is fixed-length: each field is padded or cut to its width so the host can
        ' read it by position. The numbers at line ends are 1-based positions.
        mystring.Append(GetFixedLengthString(EntryPoint._RCA610form.RCA610.qtxtReportName.Text, 30, " "c, True))                     '1-30
        ' Only the leading digit of the sort item is sent, e.g. "2 - Name" gives "2". The sort
        ' items must keep that digit first.
        mystring.Append(EntryPoint._RCA610form.RCA610.qcboSortBy.Text.Substring(0, 1))                                               '31-31
        mystring.Append(GetFixedLengthString(Trim(EntryPoint._RCA610form.RCA610.qcbDistricts.Text), 2, " "c, True))                  '32-33
        mystring.Append(EntryPoint._RCA610form.RCA610.UcCommentTypes1.GetValuesAsString())                                           '34-35
        ' TextMaskFormat excludes literals and prompts, so 123-45-6789 gives "123456789", which
        ' fills the 9 positions exactly. An empty box gives 9 blanks.
        mystring.Append(GetFixedLengthString(Trim(EntryPoint._RCA610form.RCA610.mskSSN1.Text), 9, " "c, True))                       '36-44
        mystring.Append(GetFixedLengthString(Trim(EntryPoint._RCA610form.RCA610.mskSSN2.Text), 9, " "c, True))                       '45-53
        mystring.Append(GetFixedLengthString(Trim(EntryPoint._RCA610form.RCA610.mskSSN3.Text), 9, " "c, True))                       '54-62
        mystring.Append(GetFixedLengthString(Trim(EntryPoint._RCA610form.RCA610.mskSSN4.Text), 9, " "c, True))                       '63-71
        mystring.Append(GetFixedLengthString(Trim(EntryPoint._RCA610form.RCA610.mskSSN5.Text), 9, " "c, True))                       '72-80

        'Return stuff
        Return mystring.ToString()

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskSSN1.KeyPress, mskSSN2.KeyPress, mskSSN3.KeyPress, mskSSN4.KeyPress, mskSSN5.KeyPress
        'Allows only numerics and backspace keys. Other keys are ignored
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        ' Backspace (8) falls below 48 and was blocked by the line above, so it is allowed again
        ' here.
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter
        'One very small change to the underlying TELTANOR.GUI.Controls.TELTANORTextbox would reduce the need for these kinds of work-arounds.
        'If an empty text box had the Enter event raised by the mouse only (when the text box is disabled), the control should do
        'the same thing it does when you get to an editable text box using the TAB key. That is, select all the text so that when 
        'you type a character it replaces whatever was already there.
        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        ' Selecting all the text lets the first keystroke replace the old text.
        If txt IsNot Nothing Then txt.SelectAll()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim diNo As String = Trim(qcbDistricts.Text)
        ' A blank district means no district filter, and the label shows that all districts apply.
        If diNo = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(diNo)
        End If
    End Sub

    Friend Function GetRequiredFields() As Control()
        'Purpose: Similar to the QSSMIScreen function of the same name except that the object must declare a Tag
        '         When this function is called, it returns an array containing all the controls that are required
        '         for this type of inquiry.  You might also think of these fields as the ones to be validated
        Dim reqFields() As Control = Nothing
        Dim ctr As Integer = 0

        For Each ucontrol As Control In grpGroupBox.Controls
            ' Only visible controls whose Tag is the string "R", ignoring spaces, count as
            ' required. TELTANORLabel controls never count.
            If ucontrol.Tag IsNot Nothing AndAlso ucontrol.GetType IsNot GetType(TELTANORLabel) AndAlso ucontrol.Visible AndAlso ucontrol.Tag.GetType Is GetType(String) AndAlso Trim(DirectCast(ucontrol.Tag, String)) = "R" Then
                ReDim Preserve reqFields(ctr)
                reqFields(ctr) = ucontrol
                ctr += 1
            End If
        Next

        ' Returns Nothing rather than an empty array when no control is required.
        Return reqFields
    End Function

    Public Function GetCommentValues() As String()
        Return UcCommentTypes1.GetValues(True)
    End Function

    Public Sub SetCommentValues(values As String())
        UcCommentTypes1.SetValues(values)
    End Sub


End Class
