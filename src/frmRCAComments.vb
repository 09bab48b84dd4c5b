' Shows and edits one employee's list of dated, typed comments in a grid. Loading builds the
' status strips and the gender list, takes the selected employee from the main form, and waits for
' a RetMaster search whose callback fills _RetMasters. It then fills the header fields, loads the
' comment types and fetches the comments through GetRecords. Save gathers the grid back into an
' RCAComments object with GetData and sends it through UpdateRCAComments. The Dirty flag is shared
' by the grid events, save, refresh, close and employee navigation. It is suppressed while data is
' being loaded so that filling the grid does not count as an edit.
Option Explicit On

Imports TELTANORSystem.ConstantsAndStructures
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls.TELTANORGridNET

''' <summary>
''' Form class for the comment grid; its controls and the qgComments grid come from the designer
''' half of the partial class.
''' </summary>
Friend Class frmRCAComments
    ''' <summary>
    ''' Used only by LoadEmpFields, which asks it to fill the two identifier strings shown after the
    ''' employee name.
    ''' </summary>
    Private _SSNClass As New SSNClass
    ''' <summary>
    ''' Written only through the Mode property, which can downgrade the requested mode, so read Mode
    ''' rather than assuming the last value asked for.
    ''' </summary>
    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Holds the SSN followed by the mode name; the CurrentEmployee setter refreshes it, while the
    ''' ID getter rebuilds the same string itself.
    ''' </summary>
    Private _MyID As String

#Region "===============================OTHER_VARS=================================="

    Private _Header As String
    ''' <summary>
    ''' Only ResetDirtyFlag writes this field; the close, refresh and navigation prompts go through
    ''' IsDirty and Dirty, which use _Dirty instead.
    ''' </summary>
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As System.Drawing.Color
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _CurrentEmployeePERPAY As Employee
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _IsSaved As Boolean
    Private _SaveClose As Boolean
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    Private _CurrentRS As String 'The Current Retirement System
    ''' <summary>
    ''' True from the end of DataForm_Load until FormClosed, so code outside the form can tell
    ''' whether this instance is live.
    ''' </summary>
    Public _IsLoaded As Boolean
    ''' <summary>
    ''' Holds whatever was loaded last by GetRecords, or the grid contents gathered by GetData
    ''' during SaveData; DisplayData reads from it.
    ''' </summary>
    Private _RCAComments As RCAComments
    Private _CanChange As Boolean
    ''' <summary>
    ''' Separate from Dirty: setting it neither shows the asterisk nor triggers a close prompt.
    ''' </summary>
    Private _ItemDirty As Boolean
    ''' <summary>
    ''' Backing field for Dirty and IsDirty; the DirtyPanel asterisk mirrors it.
    ''' </summary>
    Private _Dirty As Boolean
    Private _AddingRow As Boolean
    ''' <summary>
    ''' When False, DisplayData clears the grid before filling it, because it writes rows by index
    ''' starting at 0.
    ''' </summary>
    Private _ChangingRow As Boolean
    ''' <summary>
    ''' Set while DisplayData and GetRecords run; the Dirty setter ignores True during that time, so
    ''' grid events raised while loading do not mark the form as edited.
    ''' </summary>
    Private _DisplayingData As Boolean
    Private _GettingRecords As Boolean
    Private _CurSeqNo As Integer
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared by every instance. It is changed by the RequiredFieldsHighlighter event, by Ctrl+H
    ''' and by GetMyRequiredFields, so one form can flip the value another form sees.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Two-column Value/Description table of comment codes; every combo cell in colType gets its
    ''' own Copy of it as its data source.
    ''' </summary>
    Private dtCommentTypes As DataTable
    ''' <summary>
    ''' Caption fallback used by Description when no LinkNode has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "Retirement Comments"

    ''' <summary>
    ''' Runs once for the type, not per form, so one shared subscription keeps _PinkON in step with
    ''' the highlighter for all open instances.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    ''' <summary>
    ''' Clears the loaded flag once the form has actually closed, which is after FormClosing has had
    ''' a chance to cancel.
    ''' </summary>
    Private Sub DataForm_FormClosed(ByVal sender As Object,
                                    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    ''' <summary>
    ''' Runs for every close path, including CloseForm, tsbClose, Save and Close, and the window's
    ''' own close box. Unsaved edits bring the form forward and ask for confirmation, and declining
    ''' cancels the close and records that in _CloseCancelled. Grid column widths are stored only
    ''' when the close goes ahead. The location and size are stored too when the window is in the
    ''' normal state. In any other state no form and an empty location-size key are passed.
    ''' </summary>
    Private Sub DataForm_FormClosing(sender As Object,
                                     e As FormClosingEventArgs) Handles MyBase.FormClosing
        _CloseCancelled = False
        If Me.IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Me.Description, "Confirm Closing ") Then
                e.Cancel = True
                _CloseCancelled = True
                Exit Sub
            End If
        End If


        If Me.WindowState = FormWindowState.Normal Then
            modGlobal.SaveColumnWidthsLocSize(Me, qgComments, SettingsRCACOMMENTSFormColWidths,
                                    SettingsRCACOMMENTSFormLocSize)
        Else
            modGlobal.SaveColumnWidthsLocSize(Nothing, qgComments, SettingsRCACOMMENTSFormColWidths, "")
        End If

    End Sub

    ''' <summary>
    ''' Each setup stage has its own Try, so a failure in one stage does not stop the later ones.
    ''' The order matters. The status strips must exist before LoadEmpFields writes the employee
    ''' panel. GetRetMaster must finish before LoadEmpFields reads _RetMasters. PopulateCommentTypes
    ''' must run before GetRecords so that the RowsAdded handler has a table to copy into new combo
    ''' cells.
    ''' </summary>
    Private Sub DataForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            modGlobal.SetupColumnsLocSize(Me, qgComments, SettingsRCACOMMENTSFormColWidths, SettingsRCACOMMENTSFormLocSize)
            SetupIcons()
            SetupGrid()
            SetUpStatusStrips()
            SetupGender()

        Catch ex As Exception
        End Try

        Me.btnSSN.Enabled = EnableSSNBtn()

        Try
            ' Assigning through the property also sets _MyID and looks up the employee through
            ' Employee.GetEmployee when the SSN is numeric.
            Me.CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

            GetRetMaster()    ' Tries to load RetMaster data, sets the IsDirty flag to False
        Catch ex As Exception
        End Try

        Try
            LoadEmpFields()
        Catch ex As Exception
        End Try

        Try
            PopulateCommentTypes()
            GetRecords()
        Catch ex As Exception
        End Try

        ' Outside any Try: the Mode setter reads _MyLinkNode.SecurityFlag, so MyLinkNode must be
        ' assigned before the form loads. Without a "W" flag the form ends up in view mode even
        ' though edit mode is requested here.
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.EditMode
        _IsLoaded = True

    End Sub

    ''' <summary>
    ''' Sets the caption on every paint; any failure is swallowed so painting continues.
    ''' </summary>
    Private Sub frmRCAComments_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Required fields are registered only after the form is shown, because GetRequiredFields keeps
    ''' only controls that are Visible.
    ''' </summary>
    Private Sub DataForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Activate()
        GetMyRequiredFields()
    End Sub

    Private Sub SetupGrid()
        modGlobal.SetupGridColumnHeaders(qgComments)
    End Sub

    ''' <summary>
    ''' An employee without an SSN leaves every header field as it was. Otherwise the status panel
    ''' gets the displayed name, five spaces, then the two trimmed strings from GetSSN_ExtRef joined
    ''' by one space. For example, name N with strings A and B gives "N     A B". The retiree name
    ''' comes from the first RetMaster record with status "A". If there is none, or _RetMasters is
    ''' Nothing, the retiree box is blanked.
    ''' </summary>
    Private Sub LoadEmpFields()
        If _CurrentEmployee.SSN Is Nothing Then
            Exit Sub
        End If

        lblSSNCaption.Text = modGlobal.FormatSSN(_CurrentEmployee.SSN)

        Dim sa As String()
        ReDim sa(1)

        Dim sb As New Text.StringBuilder
        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Strings.Space(5))
        sa(0) = ""
        sa(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, sa)
        sb.Append(Trim(sa(0)))
        sb.Append(Strings.Space(1))
        sb.Append(Trim(sa(1)))

        DisplayEmployeeName(sb.ToString)

        Me.qtxtDistrict.Text = _CurrentEmployee.District
        Me.qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' The gender combo stores codes as item tags (see SetupGender), so selection is by the
        ' code string rather than by the displayed text.
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        Dim sRetName As String = ""

        ' If() substitutes an empty array so that no RetMaster search result, or a failed one,
        ' still runs the loop zero times.
        For Each rm As D_RET_MASTER In If(_RetMasters, New D_RET_MASTER() {})
            If rm.DrmStatus = "A" Then
                sRetName = rm.DrmFirstName & " " & rm.DrmMidInit & " " & rm.DrmLastName
                Exit For
            End If
        Next

        Me.qtxtRetireName.Text = sRetName

    End Sub

    ''' <summary>
    ''' Each allowed gender code becomes an item whose text is its description and whose tag is the
    ''' code; LoadEmpFields relies on that tag to select the current value.
    ''' </summary>
    Private Sub SetupGender()
        ' Setup Gender combo
        qcboGender.Items.Clear()
        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray,
                Sub(s As String)
                    qcboGender.AddItem(GetGenderDescription(s), s)
                End Sub)
    End Sub

    ''' <summary>
    ''' Builds the status strips in data-form mode and adds two named labels, EmployeePanel and
    ''' DirtyPanel. The Dirty setter and DisplayEmployeeName later find these labels by name. The
    ''' progress bar is kept in tspProgress for StartProgress and CloseProgress.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.DataFormMode, TELTANOREnumerations.DATA_FORM_MODE.EditMode)

        Try
            Dim MessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressbarPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataAccessModePanel As ToolStripItem = _SSManager.DataAccessModePanel

            Dim EmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            EmployeePanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            EmployeePanel.Name = "EmployeePanel"
            EmployeePanel.AutoSize = True
            EmployeePanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            EmployeePanel.Text = "Employee Name"

            Dim DirtyPanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(DirtyPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(DirtyPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            DirtyPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            DirtyPanel.Name = "DirtyPanel"
            DirtyPanel.AutoSize = True
            DirtyPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            DirtyPanel.Text = ""

            ' Clearing and re-adding the items fixes the left-to-right order: employee, message,
            ' progress, access mode, then the dirty marker.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(EmployeePanel)
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressbarPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataAccessModePanel)
            _SSManager.UpperStatusStrip.Items.Add(DirtyPanel)

        Catch ex As Exception
        End Try


        Try

            ' Placeholder text only; DisplayMode replaces it as soon as Mode is assigned.
            _SSManager.DataAccessModePanel.Text = "Change"

            tspProgress = _SSManager.ProgressbarPanel

            ' Starts hidden; StartProgress shows it as a marquee while the RetMaster search waits,
            ' and CloseProgress hides it again.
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

            ' Both strips get the same light-blue colour so that they read as one band.
            Me._SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
            Me._SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))

            ' Lets the message panel open the full message on left click and the Clear/Copy menu
            ' on right click.
            AddMessagePanelHandlers()

        Catch ex As Exception
        End Try

    End Sub

    Private Property ItemDirty() As Boolean
        Get
            Return _ItemDirty
        End Get
        Set(ByVal Value As Boolean)
            _ItemDirty = Value
        End Set
    End Property

    ''' <summary>
    ''' Rules: view mode forces the value to False. True is dropped while data is being displayed or
    ''' fetched. False is always applied. After the field is stored, DirtyPanel shows "*" for True
    ''' and nothing for False. If the strips do not exist yet, only the field changes. For example,
    ''' GetRecords sets _GettingRecords, so the RowsAdded event fired by DisplayData tries Dirty =
    ''' True and has no effect.
    ''' </summary>
    Private Property Dirty() As Boolean
        Get
            Return _Dirty
        End Get
        Set(ByVal Value As Boolean)
            If _MyMode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then
                Value = False
            End If

            If Value AndAlso (_DisplayingData Or _GettingRecords) Then
                Exit Property
            End If

            _Dirty = Value
            Try
                If _SSManager Is Nothing OrElse _SSManager.UpperStatusStrip.Items("DirtyPanel") Is Nothing Then
                    Exit Property
                End If

                If Value Then
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = "*"
                Else
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = ""
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Also rebuilds _MyID. A missing or non-numeric SSN stops before the server lookup. Otherwise
    ''' the lookup key is District, "0", SSN. For example, district "12" and SSN "123456789" give
    ''' "120123456789". Lookup failures are swallowed, so _CurrentEmployeePERPAY can keep the
    ''' previous employee's value.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            _CurrentEmployee = Value
            _MyID = Value.SSN & Me.Mode.ToString()
            If _CurrentEmployee.SSN Is Nothing OrElse Not IsNumeric(_CurrentEmployee.SSN) Then
                Exit Property
            End If

            Try
                Dim sLocID_SSN As String = _CurrentEmployee.District & "0" & _CurrentEmployee.SSN
                _CurrentEmployeePERPAY = Employee.GetEmployee(_MySocketProxy, sLocID_SSN)
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Any mode other than view is turned into view when the link node's security flag is not "W".
    ''' After storing, DisplayMode updates the status-strip text and SetFormMode updates the
    ''' buttons, so both always follow the stored mode.
    ''' </summary>
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)

            If Value <> TELTANOREnumerations.DATA_FORM_MODE.ViewMode AndAlso _MyLinkNode.SecurityFlag <> "W" Then
                Value = TELTANOREnumerations.DATA_FORM_MODE.ViewMode
            End If

            _MyMode = Value
            DisplayMode()
            SetFormMode()
        End Set
    End Property

    ''' <summary>
    ''' The getter ignores _MyID and rebuilds SSN plus mode name on each call, returning Nothing if
    ''' that throws. The setter only writes _MyID.
    ''' </summary>
    Public Property ID() As String
        Get
            Dim s As String
            Try
                s = CurrentEmployee.SSN & Me.Mode.ToString()
            Catch ex As Exception
                s = Nothing
            End Try
            Return s
        End Get
        Set(ByVal Value As String)
            _MyID = Value
        End Set
    End Property

    ''' <summary>
    ''' Goes through CloseForm so that the caller is recorded in _CloseCaller; tsbClose closes
    ''' directly, and both paths pass through FormClosing.
    ''' </summary>
    Private Sub tsmClose_Click(sender As System.Object, e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(sender As System.Object, e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintForm_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    ''' <summary>
    ''' The wait cursor doubles as a busy flag, so a second click during output is ignored, and
    ''' Finally always restores the cursor.
    ''' </summary>
    Private Sub tsmGridOutput_Click(sender As System.Object, e As System.EventArgs) Handles tsmGridOutput.Click, tsbGridOutput.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            qgComments.OutputGrid()
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' On success the grid is reloaded from the server, so what is shown matches what was stored,
    ''' including the renumbered sequence. On failure the form stays dirty and the status bar keeps
    ''' SaveData's message.
    ''' </summary>
    Private Sub tsmSave_Click(sender As System.Object, e As System.EventArgs) Handles tsbSave.Click, tsmSave.Click
        Dim Success As Boolean
        Success = SaveData()
        If Not Success Then
            Exit Sub
        End If
        Dirty = False
        GetRecords()
        DisplayStatus("Save succeeded")
    End Sub

    ''' <summary>
    ''' Dirty is cleared before Close, so FormClosing does not ask again about changes that were
    ''' just saved. _SaveClose is reset only when the save fails.
    ''' </summary>
    Private Sub tsmSaveClose_Click(sender As System.Object, e As System.EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        _SaveClose = True
        Dim Success = SaveData()

        If Not Success Then
            _SaveClose = False
            Exit Sub
        End If

        Dirty = False
        Dim n As Integer = MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK,
            MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, "OK", "Yes", "No",
            "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft,
            System.Windows.Forms.ImageLayout.Center)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Applies to the toolbar buttons and top menus, activating this form on hover when the user
    ''' setting asks for it.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsbClose.MouseEnter, tsbSaveClose.MouseEnter, tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsmFile.MouseEnter, tsmOptions.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Builds two display strings for the SSN according to security settings. If GUIEMPID is
    ''' non-blank, its first character picks the style, and for S, E, 1 and 2 its characters 2 to 10
    ''' act as a pattern. An "@" in the pattern copies the SSN character at the same position, and
    ''' any other character is copied as is. For example, pattern "*****@@@@" with SSN "123456789"
    ''' gives "*****6789" before FormatSSN. Styles 1 and 2 fill both strings, in opposite order. If
    ''' GUIEMPID is blank, EMPMASK is used as a whole value, and if that is blank too the full SSN
    ''' is shown. Any exception returns Nothing.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(e As Employee.EMP_DATA) As String()
        Dim sa(1) As String

        Try
            Dim ss As String = EntryPoint._SecuritySettings("GUIEMPID")
            If Not String.IsNullOrEmpty(Trim(ss)) Then ' Individual settings for GUIEMPID
                ' Ten leading spaces mean the setting exists but carries no user-specific style,
                ' so the full formatted SSN is returned at once.
                If Mid(ss, 1, 10) = Space(10) Then 'No user settings for GUIEMPID
                    sa(0) = FormatSSN(e.SSN)
                    Return sa
                End If

                Select Case ss(0)
                    Case "#"
                        If e.ExtRef <> 0 Then
                            sa(0) = e.ExtRef
                        Else
                            sa(0) = FormatSSN(New String("*"c, 9))
                        End If
                    Case "*"
                        sa(0) = FormatSSN(New String("*"c, 9))
                    Case "%"
                        ' Mid positions are 1-based, so this keeps SSN characters 6 through 9; for
                        ' "123456789" the result is "***-**-6789".
                        sa(0) = "***-**-" & Strings.Mid(e.SSN, 6, 4)
                    Case "S"
                        Dim sPat As String = Strings.Mid(ss, 2, 9)
                        Dim sb As New Text.StringBuilder

                        ' Indexing e.SSN by pattern position throws if the SSN is shorter than the
                        ' pattern; the outer Catch then turns the whole result into Nothing.
                        For i As Integer = 1 To sPat.Length
                            If Mid(sPat, i, 1) = "@" Then
                                sb.Append(e.SSN(i - 1))
                            Else
                                sb.Append(sPat(i - 1))
                            End If
                        Next
                        sa(0) = FormatSSN(sb.ToString)
                    Case "E"
                        If e.ExtRef <> 0 Then
                            sa(0) = e.ExtRef
                        Else
                            Dim sPat As String = Strings.Mid(ss, 2, 9)
                            Dim sb As New Text.StringBuilder

                            For i As Integer = 1 To sPat.Length
                                If Mid(sPat, i, 1) = "@" Then
                                    sb.Append(e.SSN(i - 1))
                                Else
                                    sb.Append(sPat(i - 1))
                                End If
                            Next
                            sa(0) = FormatSSN(sb.ToString)
                        End If
                    Case "1"
                        Dim sPat As String = Strings.Mid(ss, 2, 9)
                        Dim sb As New Text.StringBuilder

                        For i As Integer = 1 To sPat.Length
                            If Mid(sPat, i, 1) = "@" Then
                                sb.Append(e.SSN(i - 1))
                            Else
                                sb.Append(sPat(i - 1))
                            End If
                        Next
                        sa(0) = FormatSSN(sb.ToString)

                        If e.ExtRef <> 0 Then
                            sa(1) = e.ExtRef
                        Else
                            sa(1) = "No ExtRef"
                        End If

                    Case "2"
                        If e.ExtRef <> 0 Then
                            sa(0) = e.ExtRef
                        Else
                            sa(0) = "No ExtRef"
                        End If

                        Dim sPat As String = Strings.Mid(ss, 2, 9)
                        Dim sb As New Text.StringBuilder

                        For i As Integer = 1 To sPat.Length
                            If Mid(sPat, i, 1) = "@" Then
                                sb.Append(e.SSN(i - 1))
                            Else
                                sb.Append(sPat(i - 1))
                            End If
                        Next
                        sa(1) = FormatSSN(sb.ToString)

                    ' Any unrecognised style character falls back to masking all nine digits.
                    Case Else 'Set to mask all
                        sa(0) = FormatSSN(New String("*"c, 9))
                End Select
            Else 'No individual settings for GUIEMPID
                ss = EntryPoint._SecuritySettings("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(ss)) Then 'Settings for EMPMASK
                    Select Case ss
                        Case "#"
                            If e.ExtRef <> 0 Then
                                sa(0) = e.ExtRef
                            Else
                                sa(0) = FormatSSN(New String("*"c, 9))
                            End If
                        Case "*"
                            sa(0) = FormatSSN(New String("*"c, 9))
                        Case "%"
                            sa(0) = "***-**-" & Strings.Mid(e.SSN, 6, 4)
                        Case Else 'Set to mask all
                            sa(0) = FormatSSN(New String("*"c, 9))
                    End Select
                Else
                    sa(0) = FormatSSN(e.SSN)
                End If
            End If

        Catch ex As Exception
            sa = Nothing
        End Try

        Return sa

    End Function

    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Each call pairs a menu item with its toolbar button under one icon; the two delete actions
    ''' also pass their grid context-menu item.
    ''' </summary>
    Private Sub SetupIcons()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(Me.tsmSave, Me.tsbSave, "icoDISJ24")
        SetupMenuAndButton(Me.tsmSaveClose, Me.tsbSaveClose, "icoFLOPPY_RETURN24")
        SetupMenuAndButton(Me.tsmPrint, Me.tsbPrintForm, "icoPRINTSCREEN24")
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24")

        SetupMenuAndButton(Me.tsmGetRecords, Me.tsbGetRecords, "icoBINOCULR24")

        SetupMenuAndButton(Me.tsmDeleteRow, Me.tsbDeleteRow, "icoREMOVEROW24", Me.tscmDeleteRow)
        SetupMenuAndButton(Me.tsmDeleteAll, Me.tsbDeleteAll, "icoCLEARGRID24", Me.tscmDeleteAll)
        SetupMenuAndButton(Me.tsmGridOutput, Me.tsbGridOutput, "icoGRIDOUTPUT24")

        SetupMenuAndButton(Me.tsmFirst, Me.tsbFirst, "icoSTART24")
        SetupMenuAndButton(Me.tsmNext, Me.tsbNext, "icoNEXT24")
        SetupMenuAndButton(Me.tsmPrevious, Me.tsbPrevious, "icoPREVIOUS24")
        SetupMenuAndButton(Me.tsmLast, Me.tsbLast, "icoLAST24")


    End Sub

    ''' <summary>
    ''' Builds "Last, First" from the trimmed names, then a space and the trimmed middle initial.
    ''' </summary>
    Private Function getDisplayedName(emp As Employee) As String
        Dim sb As New Text.StringBuilder
        sb.Append(Trim(emp.LastName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) IsNot Nothing Then
            sb.Append(Space(1))
            sb.Append(Trim(emp.MiddleInitial))
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Error texts collected in errorHash are joined with ".  ", the separator that
    ''' MessagePanel_Click turns back into line breaks. Any message or entry makes the method return
    ''' False and leaves the joined text in the status bar. Success clears the status bar.
    ''' </summary>
    Public Function ValidateData() As Boolean

        DisplayStatus("Validating ...")
        Dim msg As String = ""
        Dim errorHash As New SortedList(Of String, String)

        Try
            If msg <> "" OrElse _
                    errorHash.Count > 0 Then   ' validate the grid, besides displaying it, we need to count if something is returned to know if an error occurred
                Try
                    For Each sKVP As KeyValuePair(Of String, String) In errorHash
                        msg &= sKVP.Value & ".  "
                    Next
                Catch ex As Exception
                End Try
                DisplayStatus(msg)
                Return False
            End If

        Catch ex As Exception
            DisplayStatus("An unanticipated error occurred during validation")
            Return False
        End Try
        DisplayStatus("")
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when validation passes and UpdateRCAComments reports success. It does not
    ''' touch Dirty; the Save handlers clear it.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim s As String
        Dim sDisplayString As String
        s = ZeroPad(_CurrentEmployee.District, 3)
        With _CurrentEmployee
            sDisplayString = FormatSSN(.SSN)
        End With

        DisplayStatus("Preparing data ...")
        ' Clearing the current cell and moving focus to another control commits an edit still open
        ' in the grid, so GetData reads the typed value and not the old one.
        qgComments.CurrentCell = Nothing

        Try
            qtxtDistrict.Focus()
        Catch ex As Exception
        End Try

        ' Replaces the loaded object with one built from the grid, so a failed save leaves
        ' _RCAComments holding the unsaved rows until the next GetRecords.
        _RCAComments = GetData
        DisplayStatus("Validating data ...")
        If Not ValidateData() Then
            Return False
        End If
        DisplayStatus("Saving data ...")

        Dim Success As Boolean = UpdateRCAComments(_MySocketProxy, _RCAComments)
        If Success Then
            DisplayStatus("Save succeeded")
        Else
            ' _UpdateErrorMsg is appended so the user sees why the update was refused; the ".  "
            ' separator lets the message panel split it into lines.
            DisplayStatus("Save failed.  " & Trim(_UpdateErrorMsg))
        End If

        Return Success

    End Function

    ''' <summary>
    ''' Records who asked for the close before closing; the FormClosing prompt can still cancel it.
    ''' </summary>
    Public Sub CloseForm(caller As Object)
        _CloseCaller = caller
        Me.Close()

    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False

    End Sub

    ''' <summary>
    ''' Guarded because Mode can be assigned before SetUpStatusStrips has created the panel.
    ''' </summary>
    Public Sub DisplayMode()
        If Not (_SSManager Is Nothing) Then
            _SSManager.DataAccessModePanel.Text = modGlobal.ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' Sets _DisplayingData so that the row and cell events raised while the grid fills cannot mark
    ''' the form dirty. The grid is emptied first unless _ChangingRow is set, because rows are
    ''' written by index from 0. A count below 1 leaves the grid empty, and Finally still clears the
    ''' flag. With no data object, the flag is cleared by hand before exiting, since that exit is
    ''' outside the Try.
    ''' </summary>
    Public Sub DisplayData()

        _DisplayingData = True
        If Not _ChangingRow Then
            'We're in the initial population mode.
            ClearResults()
        End If

        If _RCAComments Is Nothing Then
            _DisplayingData = False
            DisplayStatus("no records found")
            Exit Sub
        End If

        Try
            With _RCAComments
                Dim n As Integer = .CommentCount
                If n < 1 Then
                    Exit Sub
                End If

                ' Adds exactly as many rows as there are comments, then fills them in the object's
                ' order.
                qgComments.AddRow(n)

                For i As Integer = 0 To n - 1
                    ' Stored dates are CCYYMMDD strings and are converted to dates for the grid;
                    ' GetData converts them back when saving.
                    qgComments.Rows(i).Cells("colDate").Value = getDateFromCCYYMMDDString(.Item(i).CommentDate)
                    qgComments.Rows(i).Cells("colType").Value = Trim(.Item(i).CommentType)
                    qgComments.Rows(i).Cells("colComment").Value = Trim(.Item(i).Comment)
                Next
            End With

        Catch ex As Exception
        Finally
            _DisplayingData = False
        End Try

    End Sub

    ''' <summary>
    ''' Finds the panel by the name given in SetUpStatusStrips; if the strips are missing, the
    ''' failure is swallowed.
    ''' </summary>
    Private Sub DisplayEmployeeName(EmpName As String)

        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes to the status log when logging is on, then to the message panel. Each step has its
    ''' own Try, so a logging failure does not stop the status bar update.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
        End Try

        Try
            If (_SSManager Is Nothing) Then
                Exit Sub
            End If
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try

    End Sub

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _Dirty
        End Get
    End Property

    ''' <summary>
    ''' Sets the mode from the link node's "W" flag; the Mode setter applies the same rule again.
    ''' </summary>
    Private Sub GetUsersec()
        _CanChange = (_MyLinkNode.SecurityFlag = "W")
        If _CanChange Then
            Mode = TELTANOREnumerations.DATA_FORM_MODE.EditMode
        Else
            Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode
        End If

        Dim s As String
        s = EntryPoint._SecuritySettings("RCACOMMENTS")
    End Sub

#End Region

#Region "===============================GET/SAVE_Data==================================="

    ''' <summary>
    ''' Commits any open cell edit, then keeps only rows whose date cell holds a valid, non-zero
    ''' date. Rows without one are dropped with no message. Kept rows are renumbered 1, 2, 3 and so
    ''' on in grid order. For example, rows dated, blank and dated become two entries with SeqNo "1"
    ''' and "2". An exception returns whatever was gathered up to that point.
    ''' </summary>
    Private Function GetData() As RCAComments
        Dim n As Integer = 0
        Dim a As New RCAComments

        qgComments.EndEdit()

        Try
            n = 0
            For Each r As DataGridViewRow In qgComments.Rows
                Dim ce As New RCACommentEntry
                With ce
                    If IsDate(r.Cells("colDate").Value) Then
                        If Not isZeroDate(r.Cells("colDate").Value) Then
                            .CommentDate = getCCYYMMDDStringFromDate(r.Cells("colDate").Value)
                            .CommentType = Convert.ToString(r.Cells("colType").Value)
                            .Comment = Convert.ToString(r.Cells("colComment").Value)
                            .SeqNo = (n + 1).ToString
                            a.Item(n) = ce
                            n += 1
                        End If
                    End If
                End With
            Next

            ' The count is stored as text, matching the string form GetData also uses for SeqNo.
            a.CommentCount = n.ToString
            a.CommentFlags = ""
            a.Dino = _CurrentEmployee.District
            a.Ssn = _CurrentEmployee.SSN
        Catch
        End Try

        Return a

    End Function

    ''' <summary>
    ''' Flips only the GroupBox1 controls whose Enabled value equals onhold, so holding disables the
    ''' enabled ones and releasing enables the disabled ones. On release, SetFormMode reapplies the
    ''' mode rules to the toolbar and the grid.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim c As Control

        For Each c In GroupBox1.Controls
            If c.Enabled = onhold Then
                Try
                    c.Enabled = Not onhold
                Catch
                End Try
            End If
        Next

        If Not onhold Then
            SetFormMode()

        End If

    End Sub

    ''' <summary>
    ''' View mode turns off saving, deleting and grid editing but keeps Get Records available. Edit
    ''' mode turns all of them on. Any other mode leaves the controls as they were.
    ''' </summary>
    Private Sub SetFormMode()
        Select Case Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.ViewMode
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False
                qgComments.Editable = False
                tsbGetRecords.Enabled = True
                tsbDeleteRow.Enabled = False
                tsbDeleteAll.Enabled = False
                tsmGetRecords.Enabled = True
                tsmDeleteRow.Enabled = False
                tsmDeleteAll.Enabled = False

            Case TELTANOREnumerations.DATA_FORM_MODE.EditMode
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
                qgComments.Editable = True
                tsbGetRecords.Enabled = True
                tsbDeleteRow.Enabled = True
                tsbDeleteAll.Enabled = True
                tsmGetRecords.Enabled = True
                tsmDeleteRow.Enabled = True
                tsmDeleteAll.Enabled = True
        End Select
    End Sub

    Private Sub btnSSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Toggles only the visibility of the formatted SSN label; the button text always names the
    ''' next action.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+H toggles the shared highlight flag and applies the new state to this form only.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the required controls with the highlighter, then sets the shared flag from the
    ''' user setting, so opening this form resets the highlight state for all instances.
    ''' </summary>
    Private Sub GetMyRequiredFields()
        Dim c() As Control = GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, c)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Looks only at the form's direct children, not controls nested in containers. A control is
    ''' kept when its Tag is the string "R" once trimmed, it is visible and it is not a
    ''' TELTANORLabel. If nothing matches, the result is Nothing rather than an empty array.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim c() As Control = Nothing
        Dim n As Integer = 0

        For Each x As Control In Me.Controls
            If x.Tag IsNot Nothing AndAlso
                    x.GetType IsNot GetType(TELTANORLabel) AndAlso
                    x.Visible AndAlso
                    x.Tag.GetType Is GetType(String) AndAlso Trim(x.Tag) = "R" Then
                ReDim Preserve c(n)
                c(n) = x
                n += 1
            End If
        Next

        Return c

    End Function

    ''' <summary>
    ''' Used for the caption and the close prompt; trimming removes padding from the link node's
    ''' description.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function

    ''' <summary>
    ''' Asks before throwing away unsaved edits; declining leaves the grid and the dirty flag
    ''' untouched.
    ''' </summary>
    Private Sub tsbGetRecords_Click(sender As Object, e As EventArgs) Handles tsbGetRecords.Click, tsmGetRecords.Click
        If Me.Dirty AndAlso Not ConfirmClose("", "Confirm Refresh ") Then
            Exit Sub
        End If
        Me.Dirty = False
        Me.GetRecords()
    End Sub

    ''' <summary>
    ''' Clears the grid and fetches this employee's comments for the three-digit, zero-padded
    ''' district and the SSN. The software date is loaded first if it is still zero. If the server
    ''' returns Nothing, the grid stays empty with no status message. Dirty is cleared before and
    ''' again in Finally, because DisplayData raises grid events that must not leave the form marked
    ''' as edited.
    ''' </summary>
    Public Sub GetRecords()
        Me.Dirty = False
        _GettingRecords = True
        Try
            ClearResults()

            If isZeroDate(_SoftwareDate) Then
                GetSoftwareDate(EntryPoint._MySocketProxy, TELTANORClass.UserYear)
            End If

            If isZeroDate(_SoftwareDate) Then
            End If

            Dim s As String = ZeroPad(_CurrentEmployee.District, 3)
            Dim sSSN As String = _CurrentEmployee.SSN
            _RCAComments = GetRCAComments(EntryPoint._MySocketProxy, s, sSSN, "")
            If _RCAComments Is Nothing Then
                Exit Sub
            End If

            DisplayData()
        Catch
        Finally
            Me.Dirty = False
            _GettingRecords = False
        End Try
    End Sub

    ''' <summary>
    ''' Removes every row; DisplayData's index-based filling depends on this running first.
    ''' </summary>
    Private Sub ClearResults()
        qgComments.Rows.Clear()
    End Sub

#End Region

#Region "========================= Search for RetMaster ========================="

    ''' <summary>
    ''' Kept as a field so the callback can read Requested_RetMaster from the same object whose
    ''' search was started.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster()
    Private _RetMasters() As D_RET_MASTER

    ''' <summary>
    ''' Runs a RetMaster search for the current district and SSN, with two spaces as the status
    ''' value. It then blocks in a DoEvents loop until RetMasterDataRcvd clears both flags. If a
    ''' search is already running, it returns at once and _RetMasters keeps its old contents. The
    ''' parameters are written back after editing, so the change takes effect whether SearchParms
    ''' hands out a copy or a reference.
    ''' </summary>
    Private Sub GetRetMaster()
        Dim retm As New RetMaster()

        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If
        Dim parms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With parms
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            .Status = "  "
        End With
        _RetMaster.SearchParms = parms

        Try
            ' The handler is attached only for this search; RetMasterDataRcvd detaches it on
            ' arrival, so each search is answered once.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ' Searching is set before the request goes out, so the wait loop below does not exit
            ' before the callback arrives.
            _IsSearching = True
            _IsProcessing = False

            StartProgress()

            _RetMaster.GetRecords(_MySocketProxy)

            'this is a call back event
            While _IsSearching Or _IsProcessing
                ' DoEvents keeps the window responsive while waiting. The navigation routines
                ' disable the menu and toolbar around this so that no second load can start.
                Application.DoEvents()
            End While

        Catch ex As Exception
            ' On failure the handler is detached and both flags cleared so that the wait loop
            ' cannot spin and a later search is not blocked.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
        Finally
            CloseProgress()
        End Try

    End Sub

    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _RetMasterRecs As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Detaches itself first, then switches from searching to processing, so the wait loop in
    ''' GetRetMaster keeps waiting until parsing ends. If the records cannot be read, an empty
    ''' collection yields a zero-length _RetMasters array. Each returned string is parsed with the
    ''' server's data type into one D_RET_MASTER, in the order received.
    ''' </summary>
    Private Sub RetMasterDataRcvd()

        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            _RetMasterRecs = New Collection
        End Try
        Dim D As D_RET_MASTER
        Dim n As Integer = 0

        ReDim _RetMasters(_RetMasterRecs.Count - 1)

        For Each s As String In _RetMasterRecs  ' Process each string from database
            D = New D_RET_MASTER("")
            D = D.FromString(s, _MySocketProxy.ServerDataType) 'convert the string to a structure
            _RetMasters(n) = D ' add the entry to the class repository
            n += 1
        Next

        _IsProcessing = False

    End Sub
#End Region

#Region "======================= ProgressBar code ================="

    ''' <summary>
    ''' Switching to blocks, zeroing and switching back restarts the marquee from a clean state
    ''' before it is shown.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    ''' <summary>
    ''' Pegs the bar to 100 unless told not to, then hides it; it is hidden even if setting the
    ''' style or value throws.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then
                tspProgress.Value = 100
            End If
            tspProgress.Visible = False
        Catch ex As Exception
            tspProgress.Visible = False
        End Try
    End Sub

#End Region

#Region "========================= PopulateCommentTypes ========================="

    ''' <summary>Populate comboBox with comment types</summary>

    Private Sub PopulateCommentTypes()
        Try
            Dim row As DataRow

            dtCommentTypes = New DataTable("dtCommentTypes")
            dtCommentTypes.Columns.Add("Value", System.Type.GetType("System.String"))
            dtCommentTypes.Columns.Add("Description", System.Type.GetType("System.String"))

            Dim va As CommentType() = GetCommentTypes(_MySocketProxy, "000")
            If va Is Nothing Then
                Exit Sub
            End If

            If va(0) Is Nothing Then
                Exit Sub 'No records
            End If

            Dim a As CommentType
            For Each a In va
                row = dtCommentTypes.NewRow
                row("Value") = a.Code
                row("Description") = a.Code
                dtCommentTypes.Rows.Add(row)
            Next

            dtCommentTypes.AcceptChanges()

            For Each r As DataGridViewRow In qgComments.Rows
                Dim x As DataGridViewComboBoxCell = r.Cells("colType")
                ' A separate copy per cell keeps the cells from sharing one bound table.
                x.DataSource = dtCommentTypes.Copy
                x.ValueMember = "Value"
                x.DisplayMember = "Description"
            Next

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "================ ListCells ================="

    Private Sub qcbPseudo_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs)
        ' Marks only ItemDirty, not Dirty.
        ItemDirty = True

    End Sub

    Private Sub qtbUserNote_TextChanged(sender As System.Object, e As System.EventArgs)
        ItemDirty = True

    End Sub

#End Region

#Region "=========================== Grid menu functions ===================="

    ''' <summary>
    ''' Edit and delete need a current row; Add is always offered, and Delete All only when the grid
    ''' has rows.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        With Me.qgComments
            If .CurrentRow Is Nothing Then
                tscmEditRow.Enabled = False
                tscmAddRow.Enabled = True
                tscmDeleteRow.Enabled = False
                tscmDeleteAll.Enabled = .Rows.Count > 0
            Else
                tscmEditRow.Enabled = True
                tscmAddRow.Enabled = True
                tscmDeleteRow.Enabled = True
                tscmDeleteAll.Enabled = .Rows.Count > 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes only the current row and marks the form dirty; with no current row, nothing changes.
    ''' </summary>
    Private Sub tsmDeleteRow_Click(sender As Object, e As EventArgs) Handles tsmDeleteRow.Click, tscmDeleteRow.Click, tsbDeleteRow.Click
        Try
            With Me.qgComments
                If .CurrentRow Is Nothing Then
                    Exit Sub
                End If
                .RemoveRow(.CurrentRow)
                Me.Dirty = True
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties the grid without asking and marks it dirty; nothing reaches the server until Save.
    ''' </summary>
    Private Sub tsmDeleteAll_Click(sender As Object, e As EventArgs) Handles tsmDeleteAll.Click, tscmDeleteAll.Click, tsbDeleteAll.Click
        With Me.qgComments
            .Rows.Clear()
        End With
        Me.Dirty = True
    End Sub

    Private Sub tsmClearGrid_Click(sender As Object, e As EventArgs)
        Try
            Me.qgComments.ClearGrid()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "============================ Test  ============================="

    Public Sub x()
        Try
            MsgBox((New TELTANORSystem.ZipCode("12345-6789")).ToString)
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "====================== Grid NAV Tools && Toolbar code ===================="

    ''' <summary>
    ''' Clears the status bar once a cell's value has been validated.
    ''' </summary>
    Private Sub qgPayrollCodes_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgComments.CellValidated
        With qgComments
            DisplayStatus("")
        End With

    End Sub

    Private Sub tsbLast_Click(sender As System.Object, e As System.EventArgs) Handles tsmLast.Click, tsbLast.Click
        ShowLastEmployee()

    End Sub

    Private Sub tsbFirst_Click(sender As System.Object, e As System.EventArgs) Handles tsmFirst.Click, tsbFirst.Click
        ShowFirstEmployee()

    End Sub

    Private Sub tsbNext_Click(sender As System.Object, e As System.EventArgs) Handles tsmNext.Click, tsbNext.Click
        ShowNextEmployee()

    End Sub

    Private Sub tsbPrevious_Click(sender As System.Object, e As System.EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
        ShowPreviousEmployee()

    End Sub

    ''' <summary>
    ''' The menu and toolbar are disabled while this runs, and both exit paths turn them back on.
    ''' After confirmation, Dirty is cleared even when no move happens. The current employee is
    ''' found in the pool by Array.IndexOf on an Employee built from the current structure. If it is
    ''' not found, or it is already first, nothing changes. Otherwise index 0 is loaded, followed by
    ''' the same RetMaster, header and comment reload order used in DataForm_Load.
    ''' </summary>
    Private Sub ShowFirstEmployee()

        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        Dim nCurrent As Integer = -1
        Dim nNew As Integer = -1

        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True

        Else

            Me.Dirty = False

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    nCurrent = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception
                End Try

                If nCurrent < 0 Then

                ElseIf nCurrent = 0 Then

                Else

                    nNew = 0

                    If nNew >= 0 Then
                        Me.CurrentEmployee = EDFromEmployeePoolArray(nNew)
                        GetRetMaster()    ' Tries to load RetMaster data, sets the IsDirty flag to False
                        LoadEmpFields()
                        Me.GetRecords()
                    End If
                End If
            End If

            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Me.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as ShowFirstEmployee, stepping back one place; for example, an employee at index 3
    ''' moves to index 2, and index 0 or not found stays put.
    ''' </summary>
    Private Sub ShowPreviousEmployee()

        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        Dim nCurrent As Integer = -1
        Dim nNew As Integer = -1

        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True

        Else

            Me.Dirty = False

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    nCurrent = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception
                End Try

                If nCurrent < 0 Then

                ElseIf nCurrent = 0 Then

                Else

                    nNew = nCurrent - 1

                    If nNew >= 0 Then
                        Me.CurrentEmployee = EDFromEmployeePoolArray(nNew)
                        GetRetMaster() ' Tries to load RetMaster data, sets the IsDirty flag to False
                        LoadEmpFields()
                        Me.GetRecords()
                    End If
                End If
            End If

            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Me.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Same flow, jumping to the final pool entry; for example, with 10 employees the target is
    ''' index 9, and an employee already there or not found stays put.
    ''' </summary>
    Private Sub ShowLastEmployee()

        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        Dim nCurrent As Integer = -1
        Dim nNew As Integer = -1

        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True

        Else

            Me.Dirty = False

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    nCurrent = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception
                End Try

                If nCurrent < 0 Then

                ElseIf nCurrent = EmployeeLoader.EmployeePoolArray.Length - 1 Then

                Else

                    nNew = EmployeeLoader.EmployeePoolArray.Length - 1

                    If nNew >= 0 Then
                        Me.CurrentEmployee = EDFromEmployeePoolArray(nNew)
                        GetRetMaster()
                        LoadEmpFields()
                        Me.GetRecords()
                    End If
                End If
            End If

            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Me.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Same flow, stepping forward one place; for example, index 3 moves to 4, while the final
    ''' entry or an employee not found stays put.
    ''' </summary>
    Private Sub ShowNextEmployee()

        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        Dim nCurrent As Integer = -1
        Dim nNew As Integer = -1

        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True

        Else

            Me.Dirty = False

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    nCurrent = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception
                End Try

                If nCurrent < 0 Then

                ElseIf nCurrent = EmployeeLoader.EmployeePoolArray.Length - 1 Then

                Else

                    nNew = nCurrent + 1

                    If nNew >= 0 Then
                        Me.CurrentEmployee = EDFromEmployeePoolArray(nNew)
                        GetRetMaster()
                        LoadEmpFields()
                        Me.GetRecords()
                    End If
                End If
            End If

            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Me.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Converts the pool entry at the given index into the EMP_DATA structure that CurrentEmployee
    ''' expects; the index must lie inside EmployeePoolArray.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim A As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    Private Sub qcbOverride_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs)
        Me.Dirty = True

    End Sub

    Private Sub qdpMembDate_ValueChanged(sender As System.Object, e As System.EventArgs)
        Me.Dirty = True

    End Sub

    Private Sub qmbControlHoursSTRS_TextChanged(sender As System.Object, e As System.EventArgs)
        Me.Dirty = True

    End Sub

    ''' <summary>
    ''' Any cell edit marks the form dirty; during DisplayData and GetRecords the Dirty setter drops
    ''' this.
    ''' </summary>
    Private Sub qgPayrollCodes_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgComments.CellValueChanged
        Me.Dirty = True

    End Sub


    ''' <summary>
    ''' Marks the form dirty, which is ignored while loading, and then gives every colType combo
    ''' cell that still has no data source its own copy of the comment types. The column check skips
    ''' this while the grid's columns are not yet set up, when Columns(2) is not named.
    ''' </summary>
    Private Sub qgPayrollCodes_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgComments.RowsAdded
        Me.Dirty = True

        If qgComments.ColumnCount < 3 OrElse qgComments.Columns(2).Name = "" Then
            Exit Sub
        End If

        Try
            For Each r As DataGridViewRow In qgComments.Rows
                Dim x As DataGridViewComboBoxCell = r.Cells("colType")
                If Not x.DataSource Is Nothing Then
                Else
                    x.DataSource = dtCommentTypes.Copy
                    x.ValueMember = "Value"
                    x.DisplayMember = "Description"
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "================ Handle messages ================="

    ''' <summary>
    ''' Swallows failures, so a missing message panel only means the click and menu features are
    ''' unavailable.
    ''' </summary>
    Private Sub AddMessagePanelHandlers()
        Try
            AddHandler _SSManager.MessagePanel.Click, AddressOf MessagePanel_Click
            AddHandler _SSManager.MessagePanel.MouseUp, AddressOf MessagePanel_MouseUp
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the whole status message in a box, with each ".  " turned into a line break. For
    ''' example, "A.  B" becomes two lines. An empty message shows nothing.
    ''' </summary>
    Private Sub MessagePanel_Click(sender As Object, e As EventArgs)
        Try
            Dim status_message As String = _SSManager.getStatusMessage()
            If status_message = "" Then
                Exit Sub
            End If
            MessageBox.Show(Replace(status_message, ".  ", vbCrLf), "Status Message (Press Ctrl+C to Copy)")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the right button opens the menu, placed at the click point on the upper strip.
    ''' </summary>
    Private Sub MessagePanel_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenuStrip_MessagePanel.Show(_SSManager.UpperStatusStrip, e.Location)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clear and Copy are enabled only while a non-empty status message exists.
    ''' </summary>
    Private Sub ContextMenuStrip_MessagePanel_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_MessagePanel.Opening
        Try
            If _SSManager Is Nothing Then
                Me.cmsMessagePanel_Clear.Enabled = False
                Me.cmsMessagePanel_Copy.Enabled = False
                Exit Sub
            End If

            If _SSManager.getStatusMessage() = "" Then
                Me.cmsMessagePanel_Clear.Enabled = False
                Me.cmsMessagePanel_Copy.Enabled = False
                Exit Sub
            Else
                Me.cmsMessagePanel_Clear.Enabled = True
                Me.cmsMessagePanel_Copy.Enabled = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmsMessagePanel_Clear_Click(sender As Object, e As EventArgs) Handles cmsMessagePanel_Clear.Click
        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.clearStatusMessage()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current status message to the clipboard, replacing what was there; an empty
    ''' message leaves the clipboard untouched.
    ''' </summary>
    Private Sub cmsMessagePanel_Copy_Click(sender As Object, e As EventArgs) Handles cmsMessagePanel_Copy.Click
        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If

            Dim status_message As String = _SSManager.getStatusMessage()
            If status_message = "" Then
                Exit Sub
            End If

            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(status_message)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the gender combo directly to the right of its label whenever the label's width
    ''' changes.
    ''' </summary>
    Private Sub Label12_SizeChanged(sender As Object, e As EventArgs) Handles Label12.SizeChanged
        Try
            With Label12
                Me.qcboGender.Left = .Left + .Width
            End With
        Catch ex As Exception

        End Try
    End Sub


End Class
