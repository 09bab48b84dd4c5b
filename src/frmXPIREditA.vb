' Edits one record returned by a REST service, for the employee shown in the upper status strip.
' The constructor only stores the employee and the record. Load builds the status strips and
' icons, copies the record into the controls, writes the employee panel, clears the dirty flag,
' restores the saved window settings and enables the save buttons according to Mode. Any text or
' date change sets the dirty flag, which FormClosing uses to ask before closing. SaveData sends
' the edited controls plus the record's key fields to "/XPIR/UpdateXPIRA/" and, on success, adopts
' the returned record and asks an owning frmXPIR00 to refresh its line.
Imports System.Text
#Const DebugOn = 1
Public Class frmXPIREditA
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Used only by LoadEmpFields, which appends the two strings it fills after the employee name.
    ''' </summary>
    Private _SSNClass As New SSNClass
    ''' <summary>
    ''' Set only through the Mode property; it decides which save controls are enabled and whether
    ''' closing checks for unsaved changes.
    ''' </summary>
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _Header As String
    ''' <summary>
    ''' Set by the change handlers at the end of the class. Assigning control values in DisplayData
    ''' fires those handlers too, so every caller of DisplayData clears the flag afterwards.
    ''' </summary>
    Private _IsDirty As Boolean
    ''' <summary>
    ''' True from Load until FormClosed. While it is False, the CurrentEmployee setter neither
    ''' prompts nor rewrites the employee panel.
    ''' </summary>
    Public _IsLoaded As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As System.Drawing.Color
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' The record being edited. Its DiNo, Id, Rfu, Ssn, WrNo and YrNo are copied unchanged into
    ''' every save, and it is replaced by the server's returned record after a successful update.
    ''' </summary>
    Private _CurrentXPIARec As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRARecsDTO
    Private _IsLinked As Boolean

    ''' <summary>
    ''' Stored by CloseForm before the form closes.
    ''' </summary>
    Private _CloseCaller As Object
    ''' <summary>
    ''' Reset at the start of each FormClosing and set only when the user declines to lose changes.
    ''' </summary>
    Private _CloseCancelled As Boolean
    Private _ClosedBySpeedLinkTray As Boolean
    Private _CallingNode As LinkNode
    Private _IsSaved As Boolean
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load and Nothing before that, which is why DisplayMode
    ''' and DisplayStatus test it.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar
    Private _IsProcessing As Boolean
    Private _MyLinkNode As LinkNode
    Private _DEFAULTDESC As String = "Edit PILA"

    ''' <summary>
    ''' Chains to the main constructor with no employee and no record; DisplayData then returns at
    ''' once because the record is Nothing.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing, Nothing)


    End Sub

    ''' <summary>
    ''' Only stores the arguments. Controls are filled later, in Load, once the status strips that
    ''' show the employee name exist.
    ''' </summary>
    Public Sub New(CurrentEmployee As Employee.EMP_DATA,
                   returnXPIRARecsDTO As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRARecsDTO)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _CurrentEmployee = CurrentEmployee
        _CurrentXPIARec = returnXPIRARecsDTO

    End Sub
#Region "Properties"

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)

            _MyLinkNode = value
        End Set
    End Property

#End Region

#Region " Form Event Handlers "

    ''' <summary>
    ''' Closes the global progress display and pumps pending messages so it is gone before the form
    ''' comes forward. Any exception is swallowed.
    ''' </summary>
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
            System.Windows.Forms.Application.DoEvents()
            ' the following code needs to be here (not in in shown), as the VSPL form being called behind it .. 
            ' causes a problem doing a .show .. 
            Me.BringToFront()
        Catch SysEx As Exception
            ' just eat it ..  this block will throw
            ' an errror when FMLA screen is being acti
        End Try
    End Sub

    ''' <summary>
    ''' In Unknown mode no prompt is shown. Otherwise unsaved changes bring the form forward and ask
    ''' ConfirmClose; declining cancels the close and skips saving the window settings.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _CloseCancelled = False
        e.Cancel = False
        If Not (Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Unknown) Then
            If IsDirty() Then
                Me.BringToFront()
                Me.Focus()
                If Not ConfirmClose(Me.Description(), "Confirm Closing ") Then
                    e.Cancel = True
                    _CloseCancelled = True
                    Exit Sub
                End If
            End If

        End If

        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
    End Sub

    ''' <summary>
    ''' Order matters here. The status strips must exist before DisplayMode, DisplayData and
    ''' LoadEmpFields write into them. The dirty flag is cleared only after both fills, because they
    ''' fire the change handlers.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' my form will have 2 toolstrips, menustrips and 2 statusstrips.. so builds it for me
        SetUpStatusStrips()
        ' sets the icons for the menuitems and toolstripbuttons
        SetupMenuIcons()
        _IsLoaded = True
        DisplayData()
        'the setup processes are after the load or size() events ...
        LoadEmpFields()
        _IsDirty = False
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 1025, 569, "")
        EnableDisableFields()
    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint from Description() and the district string. Failures are
    ''' ignored.
    ''' </summary>
    Private Sub frmXPIREditA_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description(), GetDistrictString, "TELTANOR/OASIS")
        Catch SysEx As Exception
            ' just eat it ..  this block will throw
            ' an errror when FMLA screen is being acti
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Activate()
        BringToFront()
    End Sub

#End Region

    ''' <summary>
    ''' Shows the employee name, five spaces, then the two trimmed strings from GetSSN_ExtRef joined
    ''' by one space. For example, name "DOE, JOHN" with "A1" and "B2" gives "DOE, JOHN     A1 B2".
    ''' </summary>
    Private Sub LoadEmpFields()
        Dim ssnarray(1) As String
        Dim EmpName As New StringBuilder
        EmpName.Append(Employee.getDisplayedName(_CurrentEmployee))
        EmpName.Append(Space(5))
        ' Both slots start empty so that a slot the call leaves untouched adds nothing to the
        ' name.
        ssnarray(0) = ""
        ssnarray(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, ssnarray)
        EmpName.Append(Trim(ssnarray(0)))
        EmpName.Append(Space(1))
        EmpName.Append(Trim(ssnarray(1)))
        DisplayEmployeeName(EmpName.ToString())


    End Sub

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal value As LinkNode)
            _CallingNode = value
        End Set
    End Property

    ''' <summary>
    ''' A different employee is taken only if the current one has no SSN or the same SSN, or if the
    ''' form is loaded and is either clean or the user does not press Cancel. Otherwise the
    ''' assignment is silently dropped. An accepted value redisplays the record, refreshes the name
    ''' panel when loaded and clears the dirty flag.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get

            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            If _CurrentEmployee.SSN Is Nothing OrElse
               _CurrentEmployee.SSN = value.SSN OrElse
               (_IsLoaded AndAlso
                (Not _IsDirty OrElse
                 MessageBox.Show("Changes have not been saved." & vbCrLf & "Change employee and lose changes?",
                                 "Confirm Lose Changes",
                                 MessageBoxButtons.OKCancel,
                                 MessageBoxIcon.Question,
                                 MessageBoxDefaultButton.Button2,
                                 "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                 0,
                                 Nothing,
                                 ContentAlignment.TopLeft,
                                 ImageLayout.Center) <> DialogResult.Cancel)) Then
                _CurrentEmployee = value
                DisplayData()
                If _IsLoaded Then LoadEmpFields()
                _IsDirty = False
            End If
        End Set

    End Property


    ''' <summary>
    ''' Any mode other than Unknown needs _MyLinkNode.SecurityFlag to be "W". Otherwise the mode is
    ''' forced to Unknown, which disables saving. MyLinkNode should therefore be assigned before
    ''' such a mode is set.
    ''' </summary>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            If Not (Value = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Unknown) Then
                If Not (_MyLinkNode.SecurityFlag = "W") Then
                    Value = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Unknown
                End If
            End If

            _MyMode = Value
            ' Updates the mode panel and the save controls at once, so a mode change takes effect
            ' even after Load.
            DisplayMode()
            EnableDisableFields()
        End Set
    End Property

#Region " Toolstrip and Menu Button Handlers and supporting subs and functions "

    'toolstrip buttons 
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' Goes through CloseForm to record the sender, whereas tsbClose calls Close directly. Both
        ' paths pass through FormClosing.
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClose.Click
        Close()
    End Sub

    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        ' If the save fails the dirty flag stays set, so the following Close still prompts. After
        ' success the form closes without asking.
        SaveData(Nothing)
        Me.Close()
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    'menu 
    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub
    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Posts the current control values as an update. Success is reported in the status strip, and
    ''' the form then reflects the server's copy of the record.
    ''' </summary>
    Public Sub SaveData(data As Object)

        ' Runs the child controls' validation before their values are read into the DTO.
        ValidateChildren()
        ' Edited values come from the controls: dates, name, sex and trans code. Identity fields
        ' come from _CurrentXPIARec, so a record must have been supplied before saving.
        Dim sendXPIRecDto As New TELTANORNetRestClients.DTO.HRSPay.Talrabex.SendXPIRARecsDTO
        With sendXPIRecDto
            .BirthDate = qdateBirth.DateOnScreen
            .DatePerEnd = qdateDateTo.DateOnScreen
            .DatePerStart = qdateDateFrom.DateOnScreen
            .DiNo = _CurrentXPIARec.DiNo
            .Id = _CurrentXPIARec.Id
            .Name = qtxtName.Text
            .Rfu = _CurrentXPIARec.Rfu
            .Sex = txtGender.Text
            .Ssn = _CurrentXPIARec.Ssn
            .TransCode = qtbTransCode.Text
            .WrNo = _CurrentXPIARec.WrNo
            .YrNo = _CurrentXPIARec.YrNo


        End With
        Dim errMessage As String = ""
        ' The call fills retDto with the server's record and errMessage with the failure text, and
        ' its Boolean result picks the branch.
        Dim wep As New TELTANORNetRestClients.WebApiSyncCalls(Of TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRARecsDTO)
        Dim retDto As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRARecsDTO = Nothing
        If wep.UpDateSingleRecord(Of TELTANORNetRestClients.DTO.HRSPay.Talrabex.SendXPIRARecsDTO)(
                                    "/XPIR/UpdateXPIRA/",
                                    retDto,
                                    errMessage,
                                    sendXPIRecDto
                                    ) Then
            DisplayStatus("Update Successful")
            ' Adopting the returned record means the next save copies its key fields, and the
            ' audit boxes show the server's values.
            _CurrentXPIARec = retDto
            DisplayData()
            ' Must follow DisplayData, whose control assignments have just set the flag again.
            _IsDirty = False
            Try
                ' Raises an exception when the owner is not a frmXPIR00 or there is no owner; that
                ' case is caught and ignored.
                DirectCast(Me.Owner, frmXPIR00).UpdateLine(retDto)
            Catch ex As Exception
                'it is OK .. in this case, the owner isnt a grid ..
            End Try
        Else
            ' On failure the record and the dirty flag are left as they were; only the message is
            ' shown.
            DisplayStatus(errMessage)
        End If
    End Sub

    Public Sub CloseForm(caller As Object)
        _CloseCaller = caller
        Close()


    End Sub

    ''' <summary>
    ''' Lets outside code mark the form clean, so the next close does not prompt.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

#End Region

    Public Sub DisplayMode()
        ' ModeString turns the mode into the text shown in the mode panel. The call is skipped
        ' before SetUpStatusStrips has run.
        If Not (_SSManager Is Nothing) Then _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    Public Sub DisplayData()

        ' With no record, such as after the parameterless constructor, the controls keep their
        ' designer values.
        If _CurrentXPIARec Is Nothing Then Exit Sub

        With _CurrentXPIARec
            qtxtName.Text = .Name
            qtbTransCode.Text = .TransCode
            ' Missing dates are shown as the type's default value rather than left blank.
            qdateDateTo.Value = .DatePerEnd.GetValueOrDefault
            qdateDateFrom.Value = .DatePerStart.GetValueOrDefault
            qdateBirth.Value = .BirthDate.GetValueOrDefault
            ' Guards a Sex of Nothing; in that case the gender box keeps its previous text.
            Try
                txtGender.Text = .Sex.Trim
            Catch ex As Exception

            End Try
            qtbAuditDate.Text = .AuditDateTime.ToString
            qtbAuditID.Text = .AuditId

        End With
    End Sub


    ''' <summary>
    ''' Writes to the "EmployeePanel" label created in SetUpStatusStrips. Any error, such as a
    ''' missing panel, is ignored.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Logging and the status message are guarded separately, so a logging failure still lets the
    ''' message appear.
    ''' </summary>
    Public Sub DisplayStatus(message As String)

        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub


    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

    Private Sub PrintForm()

        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupMenuIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        ' Each call pairs a menu item with its toolbar button and gives both the same icon.
        SetupMenuAndButton(Me.tsmSave, Me.tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(Me.tsmSaveClose, Me.tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        SetupMenuAndButton(Me.tsmPrint, Me.tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)


    End Sub

    ''' <summary>
    ''' Builds both status strips, then rebuilds the upper one in the order employee panel, message,
    ''' progress bar and mode. Finally it shows the mode, hides the marquee progress bar and colours
    ''' both strips.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True,
                                    True,
                                    True,
                                    True,
                                    True,
                                    True,
                                    True,
                                    True,
                                    True,
                                    TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Display,
                                    TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Add)

        ' first clear the upper ss manager panel
        Try
            ' then add some back
            Dim tsMessage As ToolStripItem = _SSManager.MessagePanel
            Dim tsProgress As ToolStripItem = _SSManager.ProgressbarPanel
            Dim tsMode As ToolStripItem = _SSManager.DataAccessModePanel

            Dim tsbldemppnl As ToolStripItem
            ' The label is added and styled first and held in a local variable, so it survives the
            ' Clear below and is put back as the leftmost item.
            tsbldemppnl = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(tsbldemppnl, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(tsbldemppnl, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            tsbldemppnl.DisplayStyle = ToolStripItemDisplayStyle.Text
            tsbldemppnl.Name = "EmployeePanel"
            tsbldemppnl.AutoSize = True
            tsbldemppnl.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            tsbldemppnl.Text = "Employee Name"

            ' Clear removes every item, including the panels captured above; they are re-added
            ' from the local references in display order.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tsbldemppnl)
            _SSManager.UpperStatusStrip.Items.Add(tsMessage)
            _SSManager.UpperStatusStrip.Items.Add(tsProgress)
            _SSManager.UpperStatusStrip.Items.Add(tsMode)

        Catch ex As Exception

        End Try

        ' Shows the current Mode after setup. Later assignments to Mode replace it through DisplayMode.
        DisplayMode()

        ' Starts hidden, and marquee style is used because no measured progress is reported.
        tspProgress = _SSManager.ProgressbarPanel
        With Me.tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        ' try to style the upper and lower statusstrips to be the same colors as the ribbonbar
        ' if you want to do this using KnownColors from the Color.Structure
        '   http://msdn2.microsoft.com/en-us/library/system.drawing.knowncolor(VS.80).aspx#KnownColor_members_top

        ' Install Office Blue is RGB(181,207,248)  = FF B5 CF F8 
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)


    End Sub

    ''' <summary>
    ''' Formats "Last, First M". The middle initial and its leading space are added only when the
    ''' trimmed initial is not empty, so "Doe", "John", "" gives "Doe, John".
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim nameStr As New StringBuilder
        nameStr.Append(Trim(emp.LastName))
        nameStr.Append(",")
        nameStr.Append(Space(1))
        nameStr.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) = "" Then
        Else
            nameStr.Append(Space(1))
            nameStr.Append(Trim(emp.MiddleInitial))
        End If

        Return nameStr.ToString

    End Function

    ''' <summary>
    ''' Change and Add enable all four save controls and Unknown disables them. Any other mode
    ''' leaves them as they were.
    ''' </summary>
    Private Sub EnableDisableFields()
        Select Case Mode
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Change
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Add
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Unknown
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False

        End Select

    End Sub

    Private Function GetSaveData() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Converts the pool entry at index IDX into an EMP_DATA structure.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim EmpObj As Employee
        Dim EmpData As Employee.EMP_DATA
        EmpObj = New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        EmpData = Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
        Return EmpData
    End Function


    ''' <summary>
    ''' Clearing the flag stops the CurrentEmployee setter from prompting or touching the status
    ''' strip after close.
    ''' </summary>
    Private Sub frmXPIREditA_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    Private Function Description() As String
        Return _DEFAULTDESC
    End Function

#Region " Window Handlers "

    ''' <summary>
    ''' Window menu handlers convert the current employee back to an Employee and hand it to
    ''' EmployeeLoader. The "This" items act on this employee's forms and the "Others" items act on
    ''' every other employee's forms.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub


    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

#End Region


    ''' <summary>
    ''' Shared by the three text boxes. Any change, including the ones DisplayData makes, marks the
    ''' form dirty.
    ''' </summary>
    Private Sub qtbTransCode_TextChanged(sender As Object, e As EventArgs) Handles qtbTransCode.TextChanged, qtxtName.TextChanged, txtGender.TextChanged
        _IsDirty = True
    End Sub

    ''' <summary>
    ''' Shared by the three date controls, for the same reason as the text handler.
    ''' </summary>
    Private Sub qdateDateFrom_ValueChanged(sender As Object, e As EventArgs) Handles qdateDateFrom.ValueChanged,
                                                                                      qdateDateTo.ValueChanged,
                                                                                      qdateBirth.ValueChanged

        _IsDirty = True
    End Sub
End Class
