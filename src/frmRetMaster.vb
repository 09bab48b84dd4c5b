' Shows and edits the active retirement-master name (last, first, middle initial) of the employee
' selected on the main form, and lists inactive name records in a grid. Load builds the toolbar,
' grid, gender list and status strips, then reads the employee and starts an asynchronous
' GetRecords on the RetMaster object. RetMasterDataRcvd fills the fields when that call completes.
' A save copies the text boxes into _XferRecord, checks them against the raw active-record string,
' and sends an Update. FinishedUpdating then either closes the form (Save and Close) or clears and
' reloads it. The Mode setter forces View mode unless the link node's security flag is "W".
Imports QSSSystem
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.GUI.Controls
Imports QSSSystem.Databases

Friend Class frmRetMaster


    ''' <summary>
    ''' Runs both the record fetch and the update; its completion events are attached with
    ''' AddHandler for each request and detached in the handler, not through Handles clauses.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster
    Private _SSNClass As New SSNClass
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As Color
    ''' <summary>
    ''' Set in Load from the main form's selected employee; its SSN and District drive the search,
    ''' the update and the status-strip caption.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Set by CloseForm just before Me.Close.
    ''' </summary>
    Private _CloseCaller As Object
    ''' <summary>
    ''' Set in FormClosing when the user declines to discard unsaved changes.
    ''' </summary>
    Private _CloseCancelled As Boolean
    Private _IsSaved As Boolean
    ''' <summary>
    ''' Raised only by Save and Close before SaveData; FinishedUpdating reads it to choose between
    ''' closing and clearing, and every failure path resets it to False.
    ''' </summary>
    Private _SaveClose As Boolean
    Private _SSManager As QSSNetBase.QSSStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Filled by PopXferRecord and sent by SaveData; ValidateData reads its name fields, so it must
    ''' be populated before validation runs.
    ''' </summary>
    Private _XferRecord As Databases.RETSYS.D_RET_MASTER
    ''' <summary>
    ''' Raw record strings from the last GetRecords; ValidateData reads names and status from fixed
    ''' character positions within them.
    ''' </summary>
    Private _RetMasterRecs As Collection
    ''' <summary>
    ''' Supplies both the security flag that limits Mode and the caption text used by Description.
    ''' </summary>
    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Shared, so a highlight toggle on one instance is seen by every open instance of this form.
    ''' </summary>
    Private Shared _PinkON As Boolean   ' DEFAULT'S TO FALSE'

    Private _DEFAULTDESC As String = "Retirement Master (CARTRM)"


    ''' <summary>
    ''' A shared constructor runs once for the type, so PinkChanged gets one subscription no matter
    ''' how many forms are opened.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange

    End Sub


#Region " Properties "


    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' Only records the new shared state; it does not repaint any form's highlighting.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

#End Region

#Region " Form Events "


    Private Sub DataForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub


    ''' <summary>
    ''' The prompt appears only while IsDirty is True; declining sets e.Cancel, which stops every
    ''' close path, since CloseForm and both close buttons all end in Me.Close.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles Me.FormClosing


        _CloseCancelled = False
        If IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Description, "Confirm Closing ") Then
                e.Cancel = True
                _CloseCancelled = True
            End If
        End If


    End Sub


    ''' <summary>
    ''' The order matters: status strips must exist before LoadEmpFields writes the EmployeePanel
    ''' and before Mode is set, because DisplayMode exits early while _SSManager is Nothing.
    ''' CurrentEmployee must be set before LoadEmpFields and GetData read it.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupMenuIcons()
        SetupToolbar()
        SetupGrid()
        SetupGender()
        SetUpStatusStrips()
        btnSSN.Enabled = EnableSSNBtn()
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        LoadEmpFields()

        GetData()

        ' Requests Change, but the Mode setter may downgrade it to View. This runs right after
        ' GetData starts, so the records may arrive after the mode is applied.
        Mode = DATA_FORM_MODE.Change


    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint, and any failure is ignored so painting continues.
    ''' </summary>
    Private Sub frmRetMaster_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description, GetDistrictString, "QSS/OASIS")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.Activate()
        ' Runs in Shown rather than Load because WinForms reports Visible as False for children of
        ' a form not yet shown, and GetRequiredFields skips invisible controls.
        GetMyRequiredFields()

    End Sub
    ''' <summary>
    ''' Assumes the designer gave the grid at least six columns, in the order RetMasterDataRcvd
    ''' fills them: last name, first name, middle initial, audit date, audit time, audit id.
    ''' </summary>
    Private Sub SetupGrid()
        With qgPrevNames
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .Columns.Item(0).Width = 100
            .Columns.Item(1).Width = 100
            .Columns.Item(2).Width = 40
            .Columns.Item(3).Width = 75
            .Columns.Item(4).Width = 75
            .Columns.Item(5).Width = 60
        End With
    End Sub
    ''' <summary>
    ''' The status text is the displayed name, five spaces, then the two trimmed strings from
    ''' GetSSN_ExtRef joined by one space. Pre-setting both slots to "" keeps Trim working if the
    ''' call leaves them unset.
    ''' </summary>
    Private Sub LoadEmpFields()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        Dim arrSSN(1) As String
        Dim sbEmpName As New System.Text.StringBuilder
        sbEmpName.Append(Employee.getDisplayedName(_CurrentEmployee))
        sbEmpName.Append(Space(5))
        arrSSN(0) = "" : arrSSN(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, arrSSN)
        sbEmpName.Append(Trim(arrSSN(0)))
        sbEmpName.Append(Space(1))
        sbEmpName.Append(Trim(arrSSN(1)))

        DisplayEmployeeName(sbEmpName.ToString)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        ' Picks the gender item whose tag equals the employee's gender code, matching the tags
        ' that SetupGender stores.
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

    End Sub

    ''' <summary>
    ''' The list holds only the gender codes that user security allows; each item shows the
    ''' description and carries the code as its tag.
    ''' </summary>
    Private Sub SetupGender()
        With qcboGender

            .Items.Clear()

            Array.ForEach(Of String)(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray, _
                                     Sub(ByVal s As String)
                                         Me.qcboGender.AddItem(GetGenderDescription(s), s)
                                     End Sub)
        End With
    End Sub

    ''' <summary>
    ''' The manager builds its standard panels, then the upper strip is cleared and refilled with
    ''' four panels in order: employee name, message, progress and data mode. Any other panel the
    ''' manager created is dropped.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New QSSNetBase.QSSStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, QSSStatusStripMode.Image_Text, DATA_FORM_MODE.Change)

        ' REMOVE DISTRICT 
        Try
            Dim SS_Message As ToolStripItem = _SSManager.MessagePanel
            Dim SS_Progress As ToolStripItem = _SSManager.ProgressbarPanel
            Dim SS_DataMode As ToolStripItem = _SSManager.DataAccessModePanel

            ' On a StatusStrip, Items.Add(String) creates a ToolStripStatusLabel, so the TryCast
            ' calls below succeed. The name "EmployeePanel" is the key DisplayEmployeeName uses to
            ' find it.
            Dim SS_Employee As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(SS_Employee, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(SS_Employee, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            SS_Employee.DisplayStyle = ToolStripItemDisplayStyle.Text
            SS_Employee.Name = "EmployeePanel"
            SS_Employee.AutoSize = True
            SS_Employee.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            SS_Employee.Text = "Employee Name"

            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(SS_Employee)
            _SSManager.UpperStatusStrip.Items.Add(SS_Message)
            _SSManager.UpperStatusStrip.Items.Add(SS_Progress)
            _SSManager.UpperStatusStrip.Items.Add(SS_DataMode)
        Catch ex As System.Exception
            'do nothing
        End Try

        _SSManager.DataAccessModePanel.Text = "Change"

        ' The progress bar stays hidden and uses marquee style, so Minimum, Maximum and Value do
        ' not control what is drawn.
        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

    End Sub


#End Region

#Region " Properties "

    ''' <summary>
    ''' The setter also rebuilds _MyID from the SSN plus the current mode name. During Load, Mode
    ''' has not been assigned yet, so the default enum value is used.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            _CurrentEmployee = Value
            _MyID = Value.SSN & Mode.ToString
        End Set
    End Property


    ''' <summary>
    ''' Any request other than View becomes View when there is no link node or its SecurityFlag is
    ''' not "W". For example, Load asks for Change with flag "R", so the result is View: the save
    ''' buttons are disabled and the name boxes are read-only. The value is then pushed to the
    ''' status strip and the controls.
    ''' </summary>
    Public Property Mode() As QSSEnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As QSSEnumerations.DATA_FORM_MODE)

            ' enforce user sec, this user can only be in view mode
            If Value <> DATA_FORM_MODE.View AndAlso (_MyLinkNode Is Nothing OrElse _MyLinkNode.SecurityFlag <> "W") Then
                Value = DATA_FORM_MODE.View
            End If

            _MyMode = Value

            DisplayMode()
            SetFormMode()

        End Set
    End Property

    ''' <summary>
    ''' The getter ignores _MyID and recomputes from the employee and the current mode, e.g. SSN
    ''' "123456789" in Change gives "123456789Change". It returns Nothing if that throws, and the
    ''' setter only stores _MyID.
    ''' </summary>
    Public Property ID() As String
        Get
            Try
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As String)
            _MyID = Value
        End Set
    End Property

#End Region

#Region " File Menu / Toolbar events "

    ''' <summary>
    ''' The menu Close goes through CloseForm so the sender is recorded; the toolbar Close calls
    ''' Me.Close directly. Both reach the dirty check in FormClosing.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub
    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub
    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub
    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub
    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click, tsbSave.Click
        SaveData(Nothing)
    End Sub
    ''' <summary>
    ''' True from SaveData means only that the update was sent. The actual close happens later in
    ''' FinishedUpdating, which still sees _SaveClose set. A validation failure clears the flag
    ''' here.
    ''' </summary>
    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        _SaveClose = True
        If Not SaveData(Nothing) Then
            _SaveClose = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' One handler serves the print, save, save-and-close and close buttons plus both menus,
    ''' activating this window on hover when the user setting allows it.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.MouseEnter, tsmFile.MouseEnter, tsmOptions.MouseEnter, tsbSave.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If
    End Sub
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Returns a two-slot array. Slot 0 is the primary display string; slot 1 is filled only by
    ''' formats "1" and "2". GUIEMPID is checked first, then the older EMPMASK, and with neither set
    ''' the full formatted SSN is returned. A non-numeric ExtRef makes CInt throw, and any exception
    ''' returns Nothing.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(ByVal e As Employee.EMP_DATA) As String()
        ' return ssn or extref based on user sec
        ' returns MASK based on USER SEC
        ' 
        ' RETURNS SSN (MASKED BASED ON USERSEC)
        Dim RetStrings(1) As String
        Try

            Dim sbUserSec1 As String = EntryPoint._SecuritySettings.Item("GUIEMPID")
            If Not String.IsNullOrEmpty(Trim(sbUserSec1)) Then
                ' USERSEC HAS FORMAT SPECIFIED
                '
                ' if format is spaces then no masking is taking place
                If Mid(sbUserSec1, 1, 10) = Space(10) Then
                    RetStrings(0) = FormatSSN(e.SSN)
                    Return RetStrings
                End If

                ' The first character picks the masking rule; characters 2 to 10 form a
                ' nine-position template for the rules that use one.
                Select Case sbUserSec1(0)
                    Case "#" ' first 9 digits ... ext ref or ssn
                        ' check ext ref first
                        If CInt(e.ExtRef) <> 0 Then         ' EXTREF HAS A VALUE
                            RetStrings(0) = e.ExtRef
                        Else
                            RetStrings(0) = FormatSSN(New String("*"c, 9))
                        End If

                    Case "*"    ' mask all digits of ssn
                        RetStrings(0) = FormatSSN(New String("*"c, 9))

                    Case "%"    ' display last 4 of ssn
                        ' Characters 6 to 9 of the unformatted SSN are its last four digits, e.g.
                        ' "123456789" gives "***-**-6789".
                        RetStrings(0) = "***-**-" & Mid(e.SSN, 6, 4)

                    Case "S"    ' the blank are where the ssn digits are placed
                        ' Each "@" in the template copies the SSN digit at the same position, and
                        ' any other character is copied as is. For example, the setting
                        ' "S*****@@@@" with SSN "123456789" builds "*****6789" before FormatSSN.
                        Dim sbSSNFormat As String = Mid(sbUserSec1, 2, 9)
                        Dim sbSSN As New System.Text.StringBuilder
                        ' The output length follows the template length, so a setting under ten
                        ' characters yields a shorter string. An SSN shorter than the template
                        ' throws, which makes the function return Nothing.
                        For indx As Integer = 1 To sbSSNFormat.Length
                            If Mid(sbSSNFormat, indx, 1) = "@" Then
                                sbSSN.Append(e.SSN(indx - 1))
                            Else
                                sbSSN.Append(sbSSNFormat(indx - 1))
                            End If
                        Next
                        RetStrings(0) = FormatSSN(sbSSN.ToString)

                    ' Shows the ExtRef when it is nonzero; otherwise it falls back to the same
                    ' template rule as "S".
                    Case "E"    'ext ref or SSN format
                        If CInt(e.ExtRef) <> 0 Then    ' EXTREF HAS A VALUE
                            RetStrings(0) = e.ExtRef
                        Else
                            Dim sbSSNFormat As String = Mid(sbUserSec1, 2, 9)
                            Dim sbSSN As New System.Text.StringBuilder
                            For indx As Integer = 1 To sbSSNFormat.Length
                                If Mid(sbSSNFormat, indx, 1) = "@" Then
                                    sbSSN.Append(e.SSN(indx - 1))
                                Else
                                    sbSSN.Append(sbSSNFormat(indx - 1))
                                End If
                            Next
                            RetStrings(0) = FormatSSN(sbSSN.ToString)
                        End If

                    ' Puts the templated SSN in slot 0 and the ExtRef, or "No ExtRef", in slot 1;
                    ' case "2" below swaps the two slots.
                    Case "1"    ' SSN format ,, ext ref last
                        Dim sbSSNFormat As String = Mid(sbUserSec1, 2, 9)
                        Dim sbSSN As New System.Text.StringBuilder
                        For indx As Integer = 1 To sbSSNFormat.Length
                            If Mid(sbSSNFormat, indx, 1) = "@" Then
                                sbSSN.Append(e.SSN(indx - 1))
                            Else
                                sbSSN.Append(sbSSNFormat(indx - 1))
                            End If
                        Next
                        RetStrings(0) = FormatSSN(sbSSN.ToString)
                        If CInt(e.ExtRef) <> 0 Then    ' EXTREF HAS A VALUE
                            RetStrings(1) = e.ExtRef
                        Else
                            RetStrings(1) = "No ExtRef"
                        End If

                    Case "2"    ' ext ref then SSN format
                        If CInt(e.ExtRef) <> 0 Then    ' EXTREF HAS A VALUE
                            RetStrings(0) = e.ExtRef
                        Else
                            RetStrings(0) = "No ExtRef"
                        End If
                        Dim sbSSNFormat As String = Mid(sbUserSec1, 2, 9)
                        Dim sbSSN As New System.Text.StringBuilder
                        For indx As Integer = 1 To sbSSNFormat.Length
                            If Mid(sbSSNFormat, indx, 1) = "@" Then
                                sbSSN.Append(e.SSN(indx - 1))
                            Else
                                sbSSN.Append(sbSSNFormat(indx - 1))
                            End If
                        Next
                        RetStrings(1) = FormatSSN(sbSSN.ToString)

                    Case Else
                        RetStrings(0) = FormatSSN(New String("*"c, 9))
                End Select

            Else

                ' CHECK FOR OLD STYLE USER SEC
                sbUserSec1 = EntryPoint._SecuritySettings.Item("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(sbUserSec1)) Then
                    Select Case sbUserSec1
                        Case "#"
                            ' FIRST 9 DIGITS, EXT REF OR SSN

                            If CInt(e.ExtRef) <> 0 Then
                                RetStrings(0) = e.ExtRef
                            Else
                                RetStrings(0) = FormatSSN(New String("*"c, 9))
                            End If

                        Case "*"
                            ' MASK THE SSN
                            RetStrings(0) = FormatSSN(New String("*"c, 9))
                        Case "%"
                            ' LAST 4 DIGITS DISPLAYED
                            RetStrings(0) = "***-**-" & Mid(e.SSN, 6, 4)

                        Case Else
                            RetStrings(0) = FormatSSN(New String("*"c, 9))
                    End Select
                Else
                    RetStrings(0) = FormatSSN(e.SSN)
                End If
            End If



        Catch ex As Exception
            Return Nothing
        End Try
        Return RetStrings
    End Function

#End Region

#Region " QSS Proc's"
    Private Sub PrintForm()
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub SetupMenuIcons()

        Me.Icon = QSSGlobal.GetQSSIcon("icoCONTACT24")
        tsmSave.ToolTipText = "Save"
        tsmSave.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = QSSGlobal.GetQSSIcon("icoFOLDERANDDISK24").ToBitmap
        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap

    End Sub
    Private Sub SetupToolbar()
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap
        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = QSSGlobal.GetQSSIcon("icoFOLDERANDDISK24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap

    End Sub

    ''' <summary>
    ''' Builds "Last, First" and then appends a space and the trimmed middle initial.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String

        Dim sbDisplayedName As New System.Text.StringBuilder
        sbDisplayedName.Append(Trim(emp.LastName))
        sbDisplayedName.Append(",")
        sbDisplayedName.Append(Space(1))
        sbDisplayedName.Append(Trim(emp.FirstName))

        If Trim(emp.MiddleInitial) Is Nothing Then
        Else
            sbDisplayedName.Append(Space(1))
            sbDisplayedName.Append(Trim(emp.MiddleInitial))
        End If

        Return sbDisplayedName.ToString

    End Function
    ''' <summary>
    ''' Reads _XferRecord, so PopXferRecord must run first, as SaveData does. A blank last name is
    ''' rejected and the cursor is moved to that box. Otherwise the first record string with status
    ''' "A" is compared field by field, and identical names return False with "No changes to save".
    ''' Any exception during the comparison is ignored, and the save proceeds.
    ''' </summary>
    Public Function ValidateData(ByVal data As Object) As Boolean

        ' Validate last name

        DisplayStatus("Validating ...")
        If _XferRecord.DrmLastName = "" Then
            DisplayStatus("Last name is required")
            qtxtActLName.Focus()
            qtxtActLName.SelectAll()
            Return False
        End If

        'collection of ssn  plus district plus sequance number
        '123-45-6789123X025xxxx
        'character position	contents
        '1-9	 	            SSN
        '10-12	            District
        '13-45    	        Rest of ret master
        Try
            If _RetMasterRecs IsNot Nothing AndAlso _RetMasterRecs.Count > 0 Then
                For Each db As String In _RetMasterRecs
                    ' The fixed layout within a record string is: last name in positions 13 to 22,
                    ' first name in 23 to 30, middle initial in 31 to 32, status in 33.
                    If Mid(db, 33, 1) = "A" Then    'make sure we are only checking the active record
                        Dim ln As String = Trim(Mid(db, 13, 10))
                        Dim fn As String = Trim(Mid(db, 23, 8))
                        Dim mi As String = Trim(Mid(db, 31, 2))

                        If ln <> Trim(_XferRecord.DrmLastName) OrElse fn <> Trim(_XferRecord.DrmFirstName) OrElse mi <> Trim(_XferRecord.DrmMidInit) Then
                            'fine we have changed something
                        Else
                            'we are not changing anything
                            DisplayStatus("No changes to save")
                            Return False
                        End If
                        ' Only the first active record is compared; any later "A" records are not
                        ' examined.
                        Exit For
                    End If

                Next


            End If
        Catch ex As Exception

        End Try

        DisplayStatus("")
        Return True


    End Function

    Public Function SaveData(ByVal data As Object) As Boolean
        'this will save the data

        Dim sDistrict As String = ZeroPad(_CurrentEmployee.District, 3)
        Dim sSSN As String = _CurrentEmployee.SSN

        'collection of ssn  plus district plus sequance number
        '123-45-6789123X025xxxx
        'character position	contents
        '1-9	 	            SSN
        '10-12	            District
        '13-45    	        Rest of ret master

        PopXferRecord()
        If Not ValidateData(data) Then
            Return False
        End If
        ' set up for callback
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        AddHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        _RetMaster.Update(EntryPoint._MySocketProxy, sDistrict, sSSN, _XferRecord)
        ' Returns as soon as the request is sent, before the server reports success or failure.
        Return True
    End Function

    ''' <summary>
    ''' The status is always set to active ("A "). If any assignment throws, the rest of the record
    ''' keeps its earlier values.
    ''' </summary>
    Private Sub PopXferRecord()
        Try
            With _XferRecord
                .DrmDiNo = _CurrentEmployee.District            'district
                .DrmLastName = Trim(qtxtActLName.Text)  'last name
                .DrmFirstName = Trim(qtxtActFName.Text)      'first name
                .DrmMidInit = Trim(qtxtActMidInit.Text)       'middle init
                .DrmSsn = _CurrentEmployee.SSN                      'ssn
                .DrmSsn0 = "0"
                .DrmStatus = "A "                               'always Active Status
            End With
        Catch ex As Exception
            ' handled
        End Try
    End Sub

    ''' <summary>
    ''' "03" is the only status treated as success; any other status shows the server message and
    ''' cancels a pending Save and Close. On success the dirty flag is cleared, and the form either
    ''' confirms and closes or clears the fields and fetches again.
    ''' </summary>
    Private Sub FinishedUpdating(ByVal UpdateStatus As String, ByVal msg As String)

        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        If UpdateStatus <> "03" Then
            DisplayStatus(msg)
            _SaveClose = False
            Exit Sub
        End If

        _IsDirty = False
        _IsSaved = True
        DisplayStatus("Record was successfully updated.")

        If _SaveClose Then
            _SaveClose = False
            ' Save and Close confirms with a message box before closing; the plain Save path below
            ' clears and reloads instead.
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            CloseForm(Nothing)

        Else
            ' CLEAR FIELDS AFTER NEW ENTRY IS SAVED
            qtxtActLName.Clear()
            qtxtActFName.Clear()
            qtxtActMidInit.Clear()
            qtxtRetireName.Clear()
            ' The grid must be emptied before GetData, because RetMasterDataRcvd appends rows with
            ' indexes starting at zero.
            qgPrevNames.ClearGrid()

            Try

                qtxtActLName.Focus()
            Catch ex As Exception
                'nothing
            End Try

            ' REFRESH THE GRID
            GetData()
        End If

    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosing, so a dirty form still asks for confirmation.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)

        _CloseCaller = caller
        Me.Close()

    End Sub

    Public Sub ResetDirtyFlag()

        _IsDirty = False

    End Sub

    Public Sub DisplayMode()

        ' Mode can be set before Load creates the status strips, so this early exit avoids a null
        ' reference.
        If _SSManager Is Nothing Then
            Exit Sub
        End If

        _SSManager.DataAccessModePanel.Text = ModeString(Mode)

    End Sub


    Public Sub DisplayData()

    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' The panel is found by the name given in SetUpStatusStrips; if it is missing, the
            ' error is swallowed.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Logging and display sit in separate Try blocks, so a failed log write still lets the status
    ''' strip update.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try

            If STATUSLogging Then

                AppendToSTATUSLog(message, Me.Name)

            End If

        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If

            _SSManager.setStatusMessage(message)

        Catch ex As Exception
        End Try
    End Sub

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

#End Region

#Region " Get Data "

    ''' <summary>
    ''' Requests every record for the employee's SSN and district, with a two-space status. The
    ''' parameters are read, changed and assigned back through the property.
    ''' </summary>
    Private Sub GetData()
        Dim searchParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With searchParms
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            .Status = "  "
        End With
        _RetMaster.SearchParms = searchParms
        'setup callback
        AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _RetMaster.GetRecords(EntryPoint._MySocketProxy)

    End Sub

    ''' <summary>
    ''' Each raw string is parsed with the server's data type. Status "A" fills the edit boxes and
    ''' the retirement name as "First MI Last"; if more than one active record exists, the last one
    ''' wins. Status "I" adds a grid row, and other statuses are skipped.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception

        End Try

        ' loop thru collection of pipe delimited strings
        If _RetMasterRecs Is Nothing Then
            ' there are no records

        Else
            ' Counts only the rows filled so far; it is used as the row index because new rows are
            ' appended after the cleared grid.
            Dim i As Integer = 0
            Try
                For Each s As String In _RetMasterRecs
                    Dim rec As New Databases.RETSYS.D_RET_MASTER(Nothing)
                    rec = rec.FromString(s, EntryPoint._MySocketProxy.ServerDataType)
                    Select Case UCase(Trim(rec.DrmStatus))
                        Case "A"    'active
                            qtxtActLName.Text = Trim(rec.DrmLastName)
                            qtxtActFName.Text = Trim(rec.DrmFirstName)
                            qtxtActMidInit.Text = Trim(rec.DrmMidInit)
                            qtxtRetireName.Text = Trim(rec.DrmFirstName) & " " & Trim(rec.DrmMidInit) & " " & Trim(rec.DrmLastName)


                        Case "I" 'inactive

                            qgPrevNames.AddRow()
                            Try
                                qgPrevNames.SetCellValue(0, i, rec.DrmLastName)
                                qgPrevNames.SetCellValue(1, i, rec.DrmFirstName)
                                qgPrevNames.SetCellValue(2, i, rec.DrmMidInit)
                                qgPrevNames.SetCellValue(3, i, FormatQSSDateString(rec.DrmAuditDate, False))
                                qgPrevNames.SetCellValue(4, i, HPTimetoStr(rec.DrmAuditTime, False))
                                qgPrevNames.SetCellValue(5, i, rec.DrmAuditId)
                                i += 1
                            Catch ex As Exception
                                ' GRID WAS LIKELY NOT LOADED
                            End Try

                    End Select

                Next
            Catch ex As Exception

            End Try
        End If
        ' Runs whether or not records arrived, so a freshly loaded form starts clean and any
        ' progress display is closed.
        _IsDirty = False
        QSSGlobal.CloseProgress()


    End Sub


#End Region

#Region " Data Form / Security Manager Required implementations "

    ''' <summary>
    ''' With onhold True, every enabled top-level control is disabled. With False, every disabled
    ''' one is re-enabled, and then SetFormMode restores the per-mode state of the save buttons and
    ''' name boxes.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)

        For Each c As Control In Me.Controls
            If c.Enabled = onhold Then
                Try
                    c.Enabled = Not onhold
                Catch
                End Try
            End If
        Next
        If onhold = False Then
            SetFormMode()
        End If

    End Sub



    ''' <summary>
    ''' Only View and Change are handled; any other mode leaves the buttons and edit boxes as they
    ''' were.
    ''' </summary>
    Private Sub SetFormMode()

        Select Case Mode
            Case DATA_FORM_MODE.View
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False
                qtxtActFName.Editable = False
                qtxtActLName.Editable = False
                qtxtActMidInit.Editable = False
            Case DATA_FORM_MODE.Change
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
                qtxtActFName.Editable = True
                qtxtActLName.Editable = True
                qtxtActMidInit.Editable = True
        End Select
    End Sub




    Private Sub btnSSN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Toggles the SSN label and keeps the button caption describing the next action.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible Then
            'code to hide
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub
#End Region

#Region " Form Required Fields "




    ''' <summary>
    ''' Ctrl+H flips the shared highlight flag and applies the new state to this form only; other
    ''' open forms pick up the flag on their next toggle.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyUp

        If e.Control Then
            If e.KeyCode = Keys.H Then
                _PinkON = Not _PinkON
                If _PinkON Then
                    ' all the required fields
                    RequiredFieldsHighlighter.HighlightRequiredFields(Me)

                Else
                    RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Registers this form's required controls with the highlighter, then resets the shared flag
    ''' from the user setting, overriding any earlier Ctrl+H toggle.
    ''' </summary>
    Private Sub GetMyRequiredFields()

        Dim ReqCntls As Control() = Me.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, ReqCntls)

        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            ' all the required fields
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    ''' <summary>
    ''' Collects controls whose string Tag trims to "R" from GroupBox1 and both SplitContainer1
    ''' panels. It looks at direct children only and skips QSSLabel controls, hidden controls and
    ''' non-string tags. The array grows by one slot per match and stays Nothing when nothing
    ''' matches.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim retList As Control() = Nothing
        Dim arrCount As Integer = 0

        ' Have to deal with the labels -- certain required  
        ' label become orphaned when put into a group box and cause
        ' exceptions

        For Each ctrl As Control In Me.GroupBox1.Controls
            If ctrl.Tag IsNot Nothing Then
                ' This is an exact type check, so a control derived from QSSLabel is not skipped.
                If ctrl.GetType IsNot GetType(QSSLabel) Then
                    If ctrl.Visible Then
                        If Not ctrl.Tag.GetType Is GetType(String) Then
                            Continue For
                        ElseIf Trim(DirectCast(ctrl.Tag, String)) = "R" Then
                            ReDim Preserve retList(arrCount)
                            retList(arrCount) = ctrl
                            arrCount = arrCount + 1
                        End If
                    End If ' visible
                End If ' typeof label
            End If ' tag nothing
        Next

        For Each ctrl As Control In Me.SplitContainer1.Panel1.Controls
            If ctrl.Tag IsNot Nothing Then
                If ctrl.GetType IsNot GetType(QSSLabel) Then
                    If ctrl.Visible Then
                        If Not ctrl.Tag.GetType Is GetType(String) Then
                            Continue For
                        ElseIf Trim(DirectCast(ctrl.Tag, String)) = "R" Then
                            ReDim Preserve retList(arrCount)
                            retList(arrCount) = ctrl
                            arrCount = arrCount + 1
                        End If
                    End If ' visible
                End If ' typeof label
            End If ' tag nothing
        Next
        For Each ctrl As Control In Me.SplitContainer1.Panel2.Controls
            If ctrl.Tag IsNot Nothing Then
                If ctrl.GetType IsNot GetType(QSSLabel) Then
                    If ctrl.Visible Then
                        If Not ctrl.Tag.GetType Is GetType(String) Then
                            Continue For
                        ElseIf Trim(DirectCast(ctrl.Tag, String)) = "R" Then
                            ReDim Preserve retList(arrCount)
                            retList(arrCount) = ctrl
                            arrCount = arrCount + 1
                        End If
                    End If ' visible
                End If ' typeof label
            End If ' tag nothing
        Next

        Return retList
    End Function


    ''' <summary>
    ''' Returns the link node's trimmed description when one is assigned, otherwise the default
    ''' title; both the caption and the close prompt use it.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If

        Return Trim(_MyLinkNode.Description)
    End Function
#End Region

End Class
