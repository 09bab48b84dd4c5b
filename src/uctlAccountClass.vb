' Wraps an account-class editing control so a form can show or edit an account value for one
' district and year, and fill it from a separate lookup screen. Setting Mode drives Editable,
' which switches both editing and lookup on the inner control. A lookup request configures the
' shared GLLookupWrapper, opens its screen and starts a background worker that polls for the
' chosen account. The result is marshalled back to the UI thread and becomes the only list item.
' Every text change on the inner control is re-raised as AccountTextChanged.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Public Class uctlAccountClass
    Public Event AccountTextChanged(ByVal sender As Object, ByVal newAccountText As String)
    Private Delegate Sub UpdateAcctClassClipText(clipText As String)

    Private _mode As DATA_FORM_MODE
    Private _editable As Boolean = True
    Private _district As GLDSYS.DISTRICT

    ''' <summary>
    ''' Sets drawing styles and starts in view mode, which also turns off editing and lookups on the
    ''' inner control.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Mode = DATA_FORM_MODE.ViewMode
    End Sub

    ''' <summary>
    ''' SetUp must run after _district is assigned, because it formats the inner control for that
    ''' district. A blank district number or year forces view mode whatever mode the caller asked
    ''' for.
    ''' </summary>
    Public Sub New(district As GLDSYS.DISTRICT, mode As DATA_FORM_MODE)
        Me.New()
        _district = district

        SetUp()

        If district.No.Trim = String.Empty Or district.YrNo.Trim = String.Empty Then
            mode = DATA_FORM_MODE.ViewMode
        End If

        Me.Mode = mode
    End Sub

    Public Property Editable() As Boolean
        Get
            Return _editable
        End Get
        Set(ByVal value As Boolean)
            _editable = value
            SetEditable()
        End Set
    End Property

    ''' <summary>
    ''' Setting a mode also sets Editable, so callers need not set both; any mode other than
    ''' ViewMode makes the control editable.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _mode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            _mode = value
            Editable = _mode <> DATA_FORM_MODE.ViewMode
        End Set
    End Property

    Public Property ClipText As String
        Get
            Return acctAccount.ClipText
        End Get
        Set(value As String)
            acctAccount.ClipText = value
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            Return acctAccount.Text
        End Get
        Set(value As String)
            acctAccount.Text = value
        End Set
    End Property

    Friend Sub Clear()
        acctAccount.Clear()
        acctAccount.Text = Nothing
    End Sub

    Sub SetUp()
        Call modGlobal.SetUpAccountClass(acctAccount, _district)

        Try
            ' Fills the clip text with 28 '?' characters. An exception from this assignment is
            ' ignored, so construction continues.
            acctAccount.ClipText = New String("?"c, 28)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateAccountClass(clipText As String)
        ' This is called from the background worker's thread, so the update is queued to the UI
        ' thread with BeginInvoke rather than touching the control directly.
        Me.BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), clipText)
        Application.DoEvents()
    End Sub

    Private Sub UpdateClipText(clipText As String)

        If acctAccount.PseudoMode Then
            acctAccount.ToggleAccountMode()
        End If

        acctAccount.ClipText = clipText

        ' The item list is rebuilt to hold just the resulting Text at index 0, which
        ' acctAccount_Leave restores when the control is read-only.
        acctAccount.Clear()
        acctAccount.AddItem(acctAccount.Text)
        acctAccount.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Configures nine numeric fields of lengths 2, 4, 4, 4, 1, 3, 3, 3 and 3, so a full value
    ''' looks like 12-1234-1234-1234-1.123-123-123-123, with no delimiter after the last field. The
    ''' data name joins "AccountEntryList" with TELTANORClass.UserDiNo and UserYear. On Error Resume
    ''' Next lets each later step run even if an earlier one throws.
    ''' </summary>
    Friend Sub SetUpAccountClass(ByRef actin As TELTANORSystem.GUI.Controls.TELTANORAccountClassEditingControl, ByVal Districtin As TELTANORSystem.Databases.GLDSYS.DISTRICT)
        Dim count As Integer

        On Error Resume Next

        actin.FldCount = 9

        ' Set the properties of each of the funds
        For count = 0 To 8
            If count = 0 Then
                actin.FldLen(0) = 2 'Required
                actin.FldDelimiter(0) = "-"c
            ElseIf count >= 1 AndAlso count <= 3 Then
                actin.FldLen(count) = 4  'Required
                actin.FldDelimiter(count) = "-"c
            ElseIf count = 4 Then
                actin.FldLen(count) = 1  'Required
                actin.FldDelimiter(count) = "."c
            Else
                actin.FldLen(count) = 3  'Required
                If count <> 8 Then
                    actin.FldDelimiter(count) = "-"c
                Else
                    actin.FldDelimiter(count) = ControlChars.NullChar
                End If
            End If

            actin.FldNumeric(count) = True
        Next

        actin.AcctTitle = Nothing
        actin.AllowLookUp = True
        actin.DataName = ("AccountEntryList" & TELTANORClass.UserDiNo & TELTANORClass.UserYear)
        actin.Setup()

    End Sub

    Private Sub SetEditable()
        acctAccount.Editable = Editable
        acctAccount.AllowLookUp = Editable
    End Sub

    Private Sub uctlAccountClass_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub acctAccount_Leave(sender As Object, e As EventArgs) Handles acctAccount.Leave
        ' When the control is read-only, leaving it replaces whatever Text it shows with the first
        ' list item.
        If Not Editable Then
            Try
                If acctAccount.ListCount >= 1 Then
                    acctAccount.Text = acctAccount.Items(0).ToString()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub acctAccount_TextChanged(sender As Object, e As EventArgs) Handles acctAccount.TextChanged
        RaiseEvent AccountTextChanged(Me, acctAccount.Text)
    End Sub

    Private Sub acctAccount_RequestLookUp(sender As Object, e As EventArgs) Handles acctAccount.RequestLookUp
        Dim rc As Integer

        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.DontReturnAcct = False

        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.SessionID = TELTANORClass.SessionID
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserDI = _district.No
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserYR = _district.YrNo
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserSite = TELTANORClass.UserSite
        ' The lookup is pointed at this control's district and year, not the values held on
        ' TELTANORClass.
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.DATAName = "AccountEntryList" & _district.No & _district.YrNo

        Try
            rc = TELTANORSystem.TELTANORNetBase.GLLookupWrapper.InitLookup()
        Catch ex As Exception
        End Try

        ' A non-zero return from InitLookup means another lookup screen is open. The user is told,
        ' and no polling worker is started.
        If rc <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
            Exit Sub
        End If

        Try
            ' The current text is passed to the screen as its starting value. IsBusy stops a
            ' second poll from starting while one is running.
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctAccount.Text)

            'poll the lookup screen account return
            If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim AccountToPass As String = ""

        ' Checks AccountReturned every 100 ms and stops at the first value that is not blank or
        ' whitespace.
        While AccountToPass.Trim.Length <= 0
            AccountToPass = TELTANORSystem.TELTANORNetBase.GLLookupWrapper.AccountReturned
            System.Threading.Thread.Sleep(100)
        End While

        UpdateAccountClass(AccountToPass)
    End Sub

End Class 'uctlAccountClass
