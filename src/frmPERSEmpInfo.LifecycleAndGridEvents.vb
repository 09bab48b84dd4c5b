#Region "Imports Statements"

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.GUI.Controls
Imports GlobalServerCalls
Imports TELTANORSystem.GUI.DBA
Imports TELTANOR.Utilities.SSNClass
Imports System.Text
Imports System.ComponentModel
Imports PersonnelKeys = SolteZa.ConstantsAndStructures.PersonnelKeys
Imports TELTANOR.Utilities
Imports Rest = TELTANORNetRestClients
#End Region

Partial Public Class frmPERSEmpInfo
  Inherits System.Windows.Forms.Form

  Private WithEvents _RetMaster As New RetMaster

#Region "Shared Constructors"

  ''' <summary>
  ''' A shared constructor runs once per type, so the PinkChanged handler is attached once for all
  ''' instances, not per form.
  ''' </summary>
  Shared Sub New()
    AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
  End Sub

#End Region

#Region "Constructors"
  Public Sub New()
    InitializeComponent()
  End Sub
#End Region

#Region "Form Listener Property"

  Public Property MyLinkNode() As LinkNode
    Get
      Return _MyLinkNode
    End Get
    Set(ByVal Value As LinkNode)
      _MyLinkNode = Value
    End Set
  End Property
#End Region

#Region "Form and Control Events"

  Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    '------------------------------------------------------
    ' PURPOSE: Cancel if user forgets to save.
    '   PARMS: As per event.
    ' RETURNS: As per event.
    '------------------------------------------------------
    Dim response As DialogResult

    ' When _SaveClose is set the unsaved-changes prompt is skipped entirely, but the form and grid
    ' settings below are still saved.
    If Not _SaveClose Then
      If IsDirty() Then
        response = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", _
                                   "Save Dialog", _
                                   MessageBoxButtons.YesNoCancel, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1, _
                                   "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, _
                                   ContentAlignment.TopLeft, ImageLayout.Center)


        ' Cancel keeps the form open, and the settings below are not saved because the sub exits
        ' first.
        If response = Windows.Forms.DialogResult.Cancel Then
          e.Cancel = True
          Exit Sub
        End If

        ' Yes saves before closing; if SaveData returns False the close is cancelled so no edits
        ' are lost. No closes without saving.
        If response = Windows.Forms.DialogResult.Yes Then
          If Not SaveData(Nothing) Then
            e.Cancel = True
            Exit Sub
          End If
        End If

      End If

    End If

    'save changes to screen information
    SaveFormSettings(Me, "")
    ' Each grid keeps its layout under its own key, so the two keys must stay distinct.
    SaveGridSettings(grdRetMaster, True, True, True, "frmPERSEmpInfoRetMaster")
    SaveGridSettings(grdDetails, True, True, True, "frmPERSEmpInfoDetails")

  End Sub
  Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '------------------------------------------------------
    ' PURPOSE: Initialize form.
    '   PARMS: As per event.
    ' RETURNS: As per event.
    '------------------------------------------------------


    FormatMainGrid()
    SetupMenuIcons()
    SetupToolbar()
    SetupGender()

    SetUpStatusStrips()

    'get the district dropdowns populated (but not the grids)
    LoadDistrictDropdown(qcbRetMastDist, False, False)

    PopulateDistricts()

    'set whether the SSN is visible based on settings
    btnSSN.Enabled = EnableSSNBtn()

    ' The setter builds _MyID from SSN and Mode, and Mode is still its default here because it is
    ' only set a few lines below.
    CurrentEmployee = _mainForm.SelectedEmployee

    'display the data from this object to the controlls
    DisplayData()

    'set the mode:
    'if the RCAPERS screen is updateable, then the form is updateable
    'else flag it readonly
    If UserSecurityManager.USERSEC_RCAPERS.ScreenUpdateable Then
      Mode = TELTANOREnumerations.DATA_FORM_MODE.UPDATEABLE
    Else
      Mode = TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY
    End If

    'set the screen position
    LoadFormSettings(Me, 961, 918, "")

    ' Cell validation does nothing until this flag clears, so loaded values are not reformatted as
    ' they are filled in.
    _InitialLoad = False

  End Sub

  Private Sub frmPERSEmpInfo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    '------------------------------------------------------
    ' PURPOSE: Try to change the caption text on the main
    '          form to the contents of the descriptor 
    '          property of this form.
    '   PARMS: As per event.
    ' RETURNS: As per event.
    '------------------------------------------------------
    Try
      ' A caption failure is swallowed so painting never throws.
      SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
    Catch ex As Exception
      'Insurance: If the caption cannot be changed for 
      ' whatever reason, do not crash the form.
    End Try
  End Sub

  Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    ' First make form come to front - answers issue with
    '  modeless forms going to back...
    Me.Activate()

    GetMyRequiredFields()

  End Sub


#End Region

#Region "Form's Supporting Functions and Properties"

  ''' <summary>
  ''' Clears the employee fields, then refills them from _CurrentEmployee. The name line is the
  ''' displayed name, five spaces, then the two SSN reference parts joined by one space.
  ''' </summary>
  Private Sub LoadEmpFields()

    Dim s() As String
    Dim s2 As System.Text.StringBuilder

    ' Clearing is wrapped so that a control that fails the cast does not stop the refill.
    Try
      CType(qtxtDistrict, TextBox).Text = ""
      CType(qtxtRetireName, TextBox).Text = ""
      CType(qtxtEmpType, TextBox).Text = ""
      CType(qcboGender, ComboBox).SelectedIndex = 0
    Catch ex As Exception
    End Try

    lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

    ' A two-element array (indices 0 and 1). Both parts are reset to "" so an unfilled part adds
    ' nothing but spacing.
    s = New String(1) {}
    s2 = New StringBuilder

    s2.Append(Employee.getDisplayedName(_CurrentEmployee))
    s2.Append(Space(5))

    s(0) = ""
    s(1) = ""
    _SSNClass.GetSSN_ExtRef(_CurrentEmployee, s)
    s2.Append(Trim(s(0)))
    s2.Append(Space(1))
    s2.Append(Trim(s(1)))

    DisplayEmployeeName(s2.ToString)
    CType(qtxtDistrict, TextBox).Text = _CurrentEmployee.District
    ' Tracks the district used when adding appointment rows.
    _CurrentAppIDDist = _CurrentEmployee.District

    'change the district combobox for appID add
    CType(qcbRetMastDist, ComboBox).Text = _CurrentEmployee.District
    CType(qtxtEmpType, TextBox).Text = _CurrentEmployee.EmpType

    SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

  End Sub
  Private Sub SetupGender()

    ' This function sets up the gender dropdown
    '-----------------------------------------

    ' Clear items from the combo box controls 
    CType(qcboGender, ComboBox).Items.Clear()

    ' Only genders valid for this user's security are listed. Each item shows the description and
    ' stores the code.
    Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray(), Sub(s As String) qcboGender.AddItem(GetGenderDescription(s), s))

  End Sub
  Private Sub SetUpStatusStrips()
    '-----------------------------------------------------------------------------------
    ' PURPOSE: This function sets up the various status strip indicators on the form.
    '      NOTES: Status strips seem to be one of those areas where VS could benefit greatly 
    '             from a new, refactored control, simplifying everything.
    '      PARMS: None.
    '-----------------------------------------------------------------------------------

    _SSManager = New TELTANORStatusStripManager(Me)

    With _SSManager
      .SetUpStatusStrips(True, _
                        True, _
                        True, True, _
                        True, True, _
                        True, True, _
                        True, TELTANOREnumerations.TELTANORStatusStripMode.MessagesWithProgressBarOnly, _
                        TELTANOREnumerations.DATA_FORM_MODE.UPDATEABLE)
    End With

    ' Now, add the employee name to the upper status strip 
    Try

      Dim pMessagePanel As ToolStripItem
      Dim pProgressPanel As ToolStripItem
      Dim pAppIDPanel As ToolStripItem

      pMessagePanel = _SSManager.MessagePanel
      pProgressPanel = _SSManager.ProgressbarPanel
      pAppIDPanel = _SSManager.DataAccessModePanel

      ' Declare an employee label region like the HRGWHE
      Dim pEmpPanel As ToolStripItem
      ' The label is created through Add only to get a ToolStripStatusLabel. The Clear below
      ' removes everything, and the panels are re-added in a fixed order: employee, message,
      ' progress, access mode.
      pEmpPanel = _SSManager.UpperStatusStrip.Items.Add("")

      ' Set up the visual appearance of the message panel
      TryCast(pEmpPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
      TryCast(pEmpPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
      pEmpPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
      pEmpPanel.Name = "EmployeePanel" 'this will be the key
      pEmpPanel.AutoSize = True
      pEmpPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
      pEmpPanel.Text = "Employee Name"

      ' Add the employee panel to the status strip
      _SSManager.UpperStatusStrip.Items.Clear()
      _SSManager.UpperStatusStrip.Items.Add(pEmpPanel)

      'add the other controls into the strip
      _SSManager.UpperStatusStrip.Items.Add(pMessagePanel)
      _SSManager.UpperStatusStrip.Items.Add(pProgressPanel)
      _SSManager.UpperStatusStrip.Items.Add(pAppIDPanel)

    Catch ex As Exception
      ' Do nothing (if a control is missing, nothing will be added...)
    End Try

    ' Set up the visual appearance of the AppID (Data Access Panel)
    Me._SSManager.DataAccessModePanel.Text = "Change"

    ' Establish the progress bar as a tool 
    '  strip member.
    Me.tspProgress = _SSManager.ProgressbarPanel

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

    _SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(181, 207, 248)
    _SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(181, 207, 248)

  End Sub

  Public Property CurrentEmployee() As Employee.EMP_DATA
    '------------------------------------------------------
    ' PURPOSE: Get/Set the employee shown on the form.
    '------------------------------------------------------

    Get
      Return _CurrentEmployee
    End Get

    Set(ByVal Value As Employee.EMP_DATA)

      _CurrentEmployee = Value

      'globals
      _MyID = Value.SSN & Mode.ToString

    End Set

  End Property
  Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
    '------------------------------------------------------
    ' PURPOSE: Get/Set the operating mode of the form.
    '------------------------------------------------------
    Get
      Return _MyMode
    End Get
    Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)

      ' Any mode other than READ_ONLY needs SecurityFlag "W" on the link node, so MyLinkNode must
      ' be assigned before Mode is set to UPDATEABLE. READ_ONLY short-circuits and never reads the
      ' link node.
      If (Value <> TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY AndAlso Not _MyLinkNode.SecurityFlag = "W") Then
        Value = TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY
      End If

      'set the mode
      _MyMode = Value

      DisplayMode()

    End Set
  End Property
  ''' <summary>
  ''' Recomputed from the current SSN and Mode on every read. The setter only stores _MyID, which
  ''' this getter ignores. It returns Nothing if CurrentEmployee cannot supply an SSN.
  ''' </summary>
  Public Property ID() As String
    '------------------------------------------------------
    ' PURPOSE: Uniquely identifying key, derived.
    '      BE: This key must be unique in all combinations
    '          of mode, including Add.
    '------------------------------------------------------
    Get
      Try
        Return (CurrentEmployee.SSN & Mode.ToString)

      Catch olerr As Exception
        Return Nothing

      End Try
    End Get
    Set(ByVal Value As String)
      _MyID = Value
    End Set
  End Property

#End Region

#Region "tsb Subs - Move, Console, Refresh, Close "

  Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click, tsmLast.Click
    ' The wait cursor doubles as a busy flag, so a click during a move is ignored. Errors from the
    ' move are swallowed, and Finally always restores the cursor.
    If Me.Cursor <> Cursors.WaitCursor Then
      Try
        Me.Cursor = Cursors.WaitCursor
        ShowLastEmployee()
      Catch ex As Exception
      Finally
        Me.Cursor = Cursors.Default
      End Try

    End If

  End Sub
  Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click, tsmFirst.Click
    If Me.Cursor <> Cursors.WaitCursor Then
      Try
        Me.Cursor = Cursors.WaitCursor
        ShowFirstEmployee()
      Catch ex As Exception
      Finally
        Me.Cursor = Cursors.Default
      End Try

    End If

  End Sub
  Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click, tsmNext.Click

    If Me.Cursor <> Cursors.WaitCursor Then
      Try
        Me.Cursor = Cursors.WaitCursor
        ShowNextEmployee()
      Catch ex As Exception
      Finally
        Me.Cursor = Cursors.Default
      End Try

    End If

  End Sub
  Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click

    If Me.Cursor <> Cursors.WaitCursor Then
      Try
        Me.Cursor = Cursors.WaitCursor
        ShowPreviousEmployee()
      Catch ex As Exception
      Finally
        Me.Cursor = Cursors.Default
      End Try

    End If

  End Sub

#End Region

#Region "grdMain, grdDistricts, grdRealEstate Events and Properties"

  Private Sub grdRetMaster_Dirty(ByVal Reason As String) Handles grdRetMaster.Dirty

    Try
      'Mark dirty if not an error
      Select Case grdRetMaster.GetCurrentColumn
        ' Only edits in columns CEFFMM to CMiddleName mark the master rows dirty; other columns, or a failure to
        ' read the column, leave the flag unchanged.
        Case CEFFMM To CMiddleName
          _RetMasterDirty = True
      End Select
    Catch ex As Exception

    End Try

  End Sub
  Private Sub grdDetails_Dirty(ByVal Reason As String) Handles grdDetails.Dirty

    Try
      'Mark dirty if not an error
      Select Case grdDetails.GetCurrentColumn
        ' Edits in columns Cols.Inactive to Cols.RateType mark the detail rows dirty.
        Case Cols.Inactive To Cols.RateType
          _AppIDDirty = True
      End Select

    Catch ex As Exception

    End Try

  End Sub
  ''' <summary>
  ''' Sets input limits on the editor for the rate column (Cols.Rate) and the text columns Cols.ApptID and Cols.CovCode.
  ''' </summary>
  Private Sub grdDetails_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdDetails.EditingControlShowing

    Try
      Select Case grdDetails.GetCurrentColumn
        ' The rate column takes no negatives and has two decimals. MaxLength 9 fits the largest
        ' amount, "999999.99", which is 9 characters.
        Case Cols.Rate
          With TryCast(e.Control, TELTANORMoneyTextBoxEditingControl)
            .AllowNegativeNumbers = False
            .DisplayZeroWhenEmpty = False
            .DisplayDollarSign = False
            .DisplayCommas = False
            .MoneyPrecision = 2
            .MaxAmount = 999999.99
            .MaxLength = 9
          End With
        Case Cols.ApptID
          Dim objVT As TELTANORTextBox
          objVT = TryCast(e.Control, TELTANORTextBox)
          ' If the editor is not a TELTANORTextBox, its default settings are left as they are.
          If IsNothing(objVT) = True Then Exit Sub
          With objVT
            .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.AlphaNumericsAndBasicPunctuation
            .MaxLength = 10 'effdt is 8 but this field is bigger 
          End With
        Case Cols.CovCode
          Dim objVT As TELTANORTextBox
          objVT = TryCast(e.Control, TELTANORTextBox)
          If IsNothing(objVT) = True Then Exit Sub
          With objVT
            .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.AlphaNumericsAndBasicPunctuation
            .MaxLength = 5
          End With
      End Select

    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Normalizes rate, date and Cols.EffPeriod values as a cell is left.
  ''' </summary>
  Private Sub grdDetails_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdDetails.CellValidating

    ' This is skipped during the initial load (see _InitialLoad).
    If Not _InitialLoad Then

      Try

        ' Commits the editor first, so the cell's Value holds the typed text before it is read
        ' below.
        grdDetails.EndEdit()

        Select Case e.ColumnIndex

          Case Cols.Rate 'rate
            With CType(CType(sender, TELTANORGridNET).EditingControl, TELTANORMoneyTextBoxEditingControl)
              grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, .FormattedValue)
            End With

          ' Date columns hold MM/DD/YYYY text. Text that cannot be converted, or that throws, is
          ' stored as blank. Empty cells are left untouched.
          Case Cols.EffDate, Cols.LastDate

            Try

              Dim sDT As String = CType(grdDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, String)
              If sDT <> vbNullString Then
                sDT = CovertValueToDate(sDT)
                If sDT.Trim <> "" Then
                  grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, modGlobal.getMMDDYYYYDateFromDate(CDate(sDT)))
                Else
                  grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, "")
                End If
              End If

            Catch ex As Exception
              'date has a problem - clear it (should never get here)
              grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, "")
            End Try

          ' Pads each numeric two-character piece at positions 1, 4, 7 and 10 with a leading zero,
          ' e.g. " 1/ 2/ 3/ 4" becomes "01/02/03/04".
          Case Cols.EffPeriod

            Try

              Dim s As String = CType(grdDetails.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, String)
              If s <> vbNullString Then

                'pad month, day and year
                If IsNumeric(Mid(s, 1, 2)) Then Mid(s, 1, 2) = Mid(s, 1, 2).Trim.PadLeft(2, CChar("0"))
                If IsNumeric(Mid(s, 4, 2)) Then Mid(s, 4, 2) = Mid(s, 4, 2).Trim.PadLeft(2, CChar("0"))
                If IsNumeric(Mid(s, 7, 2)) Then Mid(s, 7, 2) = Mid(s, 7, 2).Trim.PadLeft(2, CChar("0"))
                ' The Mid statement never changes string length, so a one-character last piece
                ' cannot grow to two that way. Concatenation is used instead, which also drops
                ' anything past position 11.
                If IsNumeric(Mid(s, 10, 2)) Then s = Mid(s, 1, 9) & Mid(s, 10, 2).Trim.PadLeft(2, CChar("0"))

                grdDetails.SetCellValue(e.ColumnIndex, e.RowIndex, s)

              End If

            Catch ex As Exception
            End Try


        End Select

      Catch ex As Exception

      End Try

    End If
  End Sub

#End Region


End Class
