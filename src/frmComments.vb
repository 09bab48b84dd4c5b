Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.SaveCustomSettings
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Text
Imports TELTANORSystem.Databases.RETSYS

''' <summary>
''' Shows the comments of one employee for one comment type. The server returns 65 fixed slots. The
''' visible grid joins consecutive slots with the same date into one row. The hidden grdPrintGrid
''' lists every slot with a line number per date, for Grid Output. Navigation moves through
''' EmployeeLoader.EmployeePoolArray.
''' </summary>
Public Class frmComments

#Region "Class Variables"
    Private _SSNClass As New SSNClass
    Private _MyMode As DATA_FORM_MODE
    Private _Header As String
    Private _IsDirty As Boolean
    Private _HatchColor As Color

    Private _CurrentEmployee As Employee.EMP_DATA
    Private _MyLinkNode As LinkNode

    Private _SSManager As TELTANORStatusStripManager

    Private _tslEmployee As ToolStripStatusLabel
    Private tspProgress As ToolStripProgressBar

    Private _IsLoaded As Boolean
    Private dtCommentTypes As DataTable
    Private _AddSuccessful As Boolean = False
    Private _RCAComments As GlobalServerCalls.RCAComments
    Private _UpdateMode As String = Nothing
    Private _RecordUpdated As Boolean = False
    ''' <summary>
    ''' Set by btnSelect_Click and cleared by LoadData. While empty, it keeps Add and Change
    ''' disabled.
    ''' </summary>
    Private _CurrentCommentType As String = ""

    Public ReadOnly Property RCAComments() As GlobalServerCalls.RCAComments
        Get
            Return _RCAComments
        End Get
    End Property
#End Region

#Region "Properties"
    Public ReadOnly Property BlankLines() As Integer
        Get
            Dim iBlankLines As Integer = 0

            'This will handle a error that was occuring when trying to add more 
            'comments than were allowed. A message box will let the user know if 
            'there is a error and therefore no lines available to add a comment.

            Try
                ' Counts the empty slots among the 65. Add is enabled only when this is above 0.
                For i As Integer = 0 To 64
                    If _RCAComments(i).Comment.Trim = "" Then iBlankLines += 1
                Next
            Catch ex As Exception
                ' Any failure, including _RCAComments still being Nothing before a type is
                ' selected, reports all 65 lines as free.
                iBlankLines = 65
            End Try

            Return iBlankLines
        End Get
    End Property

    'Added for BugNo HRCART 3
    Public ReadOnly Property CurrentCommentType() As String
        Get
            Try
                Return _CurrentCommentType
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    'Public Property for communicating to the frmCommentsEdit form
    Public Property RecordUpdated As Boolean
        Get
            Return _RecordUpdated
        End Get
        Set(ByVal value As Boolean)
            _RecordUpdated = value
        End Set
    End Property

    Public ReadOnly Property SelectedComment() As String
        Get
            ' Column 1 holds the joined text of the current group. There is no Try here, so with
            ' no current row the call throws.
            Return CStr(grdComments.Item(1, grdComments.RowIndex).Value)
        End Get
    End Property

    Public ReadOnly Property SelectedCommentLines() As Integer
        Get
            Dim x As Integer
            Try
                ' Column 2 is the hidden line count. Any failure returns 0.
                x = CInt(grdComments.Item(2, grdComments.RowIndex).Value)
            Catch ex As Exception
            End Try
            Return x
        End Get
    End Property

    Public ReadOnly Property SelectedCommentDate() As Date
        Get
            Dim x As Date
            Try
                ' Column 0 is the date. Any failure returns the default Date value.
                x = CDate(grdComments.Item(0, grdComments.RowIndex).Value)
            Catch ex As Exception
            End Try
            Return x
        End Get
    End Property


    'Public ReadOnly Property that sets the mode used in the frmCommentsEdit form
    Public ReadOnly Property UpdateMode() As String
        Get
            Return _UpdateMode
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return Trim(_MyLinkNode.Description)
        End Get
    End Property

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            _CurrentEmployee = Value
        End Set
    End Property

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            _MyMode = Value
        End Set
    End Property

    Public Property Header() As String
        Get
            Return _Header
        End Get
        Set(ByVal Value As String)
            _Header = Value
        End Set
    End Property

    Public Property HatchColor() As Color
        Get
            Return _HatchColor
        End Get
        Set(ByVal Value As Color)
            _HatchColor = Value
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        SetUpStatusStrips()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Form Events"
    Private Sub frmComments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub Form_Load()
        ' Description : Form loading
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------

        Try
            ' All setup steps share one Try. A failure skips the remaining steps, so for example
            ' FormatCommentGrid is skipped if LoadSettings throws.
            Call SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")

            PopulateCommentTypes()

            Call SetupIcons()
            Call SetUpStatusStrips()
            Call LoadSettings()
            Call FormatCommentGrid()
        Catch ex As Exception
#If DEBUG Then
            Call DebuggerDotNetBox(ex.ToString)
#End If
        End Try

        ' EnableSSNBtn decides whether the SSN can be shown at all.
        btnSSN.Enabled = EnableSSNBtn

        Try
            ' The employee is loaded in its own Try, so a failure here still leaves the form in
            ' inquire mode.
            CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
            Call LoadData()
        Catch ex As Exception
        End Try

        ' Mode is set after loading. With no type chosen yet, Add and Change stay disabled even
        ' though the mode is no longer dfNONE.
        Mode = DATA_FORM_MODE.dfINQUIRE
        Call EnableDisableButtons()

        _IsLoaded = True
    End Sub

    Private Sub frmComments_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Form and grid settings are saved on every close.
        Call SaveSettings()

    End Sub

    Private Sub tsmAdd_Click(sender As Object, e As EventArgs) Handles _
tsbAdd.Click, _
tsmAdd.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmAdd_Click()
        ' Description : menu Add click
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        _UpdateMode = "A"
        ' UpdateMode must be set before BeginEdit opens the editor. It is "A" here and "C" for
        ' Change.
        BeginEdit()
    End Sub

    Private Sub tsbChange_Click(sender As Object, e As EventArgs) Handles _
tsbChange.Click, _
tsmChange.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmChange_Click()
        ' Description : menu Change click
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        _UpdateMode = "C"
        ' UpdateMode must be set before BeginEdit opens the editor. It is "C" here and "A" for
        ' Add.
        BeginEdit()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
tsmPrint.Click, _
tsbPrintForm.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsbPrint_Click()
        ' Description : Toolbar print
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Grid Output uses the hidden grdPrintGrid, with one row per stored line, not the grouped grid
    ''' on screen.
    ''' </summary>
    Private Sub tsbPrintGrid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
tsbPrintGrid.Click, _
tsmPrintGrid.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsbPrintGrid_Click()
        ' Description : Toolbar print grid
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        grdPrintGrid.OutputGrid()
    End Sub

    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles _
tsbLast.Click, _
tsmLast.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmLast_Click()
        ' Description : Menu Last Employee
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Call ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
tsbFirst.Click, _
tsmFirst.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmFirst_Click()
        ' Description : Menu First Employee
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Call ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
tsbNext.Click, _
tsmNext.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmNext_Click()
        ' Description : Menu Next Employee
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Call ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
tsbPrevious.Click, _
tsmPrevious.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmPrevious_Click()
        ' Description : Menu Previous Employee
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Call ShowPreviousEmployee()
    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
tsbClose.Click, _
tsmClose.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub tsmClose_Click()
        ' Description : Menu close
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Me.Close()
    End Sub

    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub btnSSN_Click()
        ' Description : Show SSN click
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 12-07-2010   Genesis Version
        ' ----------------------------------------------------------------------
        If lblSSNCaption.Visible = True Then
            ' The label's visibility holds the state, and the button text follows it.
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub
#End Region

#Region "Status Strip"
    Public Sub DisplayStatus(ByVal message As String)
        ' ----------------------------------------------------------------------
        ' Procedure   : Public Sub DisplayStatus()
        ' Description : Show some status info
        ' Parameters  : message - message
        ' Returns     : none
        ' Modification history:
        ' 02-2013   Genesis Version
        ' ----------------------------------------------------------------------
        Try
            ' Logging and the status bar update fail independently, so neither stops the other.
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try
            ' Before the status strip manager exists, the message is only logged.
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Button Events"
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub btnSelect_Click()
        ' Description : Subroutine that handles selecting a comment type
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------

        Try
            ' The grids are cleared first, so the previous type's rows never stay visible, even if
            ' the load below fails.
            ClearGrids()

            ' With no item selected, SelectedValue is Nothing and ToString throws into the Catch.
            ' The grids are then left cleared and the buttons unchanged.
            _CurrentCommentType = cboCommentType.SelectedValue.ToString()

            'Make sure something was selected
            If cboCommentType.SelectedValue.ToString().Trim <> "" Then GetRecords()

            Call EnableDisableButtons()
        Catch ex As Exception
#If DEBUG Then
            Call DebuggerDotNetBox(ex.ToString)
#End If
        End Try
    End Sub
#End Region

#Region "Comments"
    Private Sub EnableDisableButtons()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub EnableDisableButtons()
        ' Description : Controls enabling of buttons.
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------

        'Default everything to disabled
        tsbAdd.Enabled = False
        tsmAdd.Enabled = False
        tsbChange.Enabled = False
        tsmChange.Enabled = False

        ' Add and Change need a mode other than dfNONE and a selected comment type. Add also needs
        ' a free slot, and Change needs at least one grid row.
        If _MyMode <> DATA_FORM_MODE.dfNONE Then

            If _CurrentCommentType.Trim <> "" Then
                If BlankLines > 0 Then
                    tsbAdd.Enabled = True
                    tsmAdd.Enabled = True
                End If
                Try
                    If grdComments.RowCount > 0 Then
                        tsbChange.Enabled = True
                        tsmChange.Enabled = True
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub BeginEdit()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub BeginEdit()
        ' Description : start comment editing
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        Try
            ' The editor receives the employee, header, hatch colour and the current mode.
            ' UpdateMode has already been set by the click handler.
            Dim myform As New frmCommentsEdit(CurrentEmployee, Header, HatchColor, Mode, "frmComments")
            Try
                myform.ShowDialog(Me)
            Catch ex As Exception
            End Try

        Catch ex As Exception
#If DEBUG Then
            Call DebuggerDotNetBox(ex.ToString)
#End If
        End Try

        Try
            ' RecordUpdated is set from outside this class and is not reset here. Once it is True,
            ' every later close of the editor reloads the grid.
            If RecordUpdated Then
                GetRecords()
                EnableDisableButtons()
            End If
        Catch ex As Exception
#If DEBUG Then
            Call DebuggerDotNetBox(ex.ToString)
#End If
        End Try
    End Sub

    Private Sub LoadData()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub LoadData()
        ' Description : Does all the work of getting the data loaded from the servers
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Try
            ' Order matters here. The grids are cleared, then the retirement master is fetched and
            ' waited on, so LoadEmpFields can pick the active name from _RetMasters.
            ClearGrids()
            GetRetMaster()
            LoadEmpFields()
            ' The combo, the selected type and the loaded comment slots are cleared for the new
            ' employee until Select is pressed again.
            cboCommentType.SelectedValue = ""
            _CurrentCommentType = ""
            _RCAComments = Nothing
            Call EnableDisableButtons()

        Catch ex As Exception
#If DEBUG Then
            DebuggerDotNetBox(ex.ToString())
#End If
        End Try
    End Sub

    Private Sub SaveSettings()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub SaveSettings()
        ' Description : saving comment settings
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        ' Persist all form & grid settings
        SaveFormSettings(Me, "")
        SaveGridSettings(grdComments, True, True, True, "frmComments")
    End Sub

    Private Sub LoadSettings()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub LoadSettings()
        ' Description : loading comment settings
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------
        ' Restore the form settings
        LoadFormSettings(Me, 658, 564, "")

    End Sub

    Public Sub GetRecords()
        ' ----------------------------------------------------------------------
        ' Procedure   : Public Sub GetRecords()
        ' Description : Get the .DAT records
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim sDistrict As String
        Dim sSSN As String
        Dim sCommentsType As String

        Try

            ' Clearing first means a failed or empty fetch leaves no stale rows. The software date
            ' is reloaded if it is still zero before the server is asked for comments.
            ClearGrids()

            'Check if software date is 0 and recall get software date, if so
            If isZeroDate(_SoftwareDate) Then Call GlobalServerCalls.GetSoftwareDate(EntryPoint._MySocketProxy, UserYear)

            'Data passed in will be district, SSN & Comment type
            sDistrict = ZeroPad(_CurrentEmployee.District, 3)
            ' The district was passed through ZeroPad with width 3. The SSN and the selected type
            ' go to the server as they are.
            sSSN = _CurrentEmployee.SSN
            sCommentsType = _CurrentCommentType

            _RCAComments = GlobalServerCalls.GetRCAComments(EntryPoint._MySocketProxy, sDistrict, sSSN, sCommentsType)

            ' Nothing from the server leaves the grid empty, and BlankLines then reports 65.
            If _RCAComments Is Nothing Then Exit Try

            Call LoadCommentData()

        Catch ex As Exception
#If DEBUG Then
            Call DebuggerDotNetBox(ex.ToString)
#End If
        Finally
            ' _IsDirty is reset even when the fetch fails.
            _IsDirty = False
        End Try
    End Sub

    Private Sub LoadCommentData()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub LoadCommentData()
        ' Description : Loaded comments
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim i As Integer = 0
        Dim k As Integer = -1
        Dim sDate As String = Nothing
        Dim larrComments As New HoldComments
        Dim sComment As String = Nothing
        Dim intCommentLinesCount As Integer
        Dim lngIndex As Integer

        sDate = ""
        ' ------------------------------------------
        ' Toss em in the grid
        '
        ' Comments as follows  DATE, VALUE
        ' ------------------------------------------
        k = -1
        ' Slots 0 through 64 give the 65 fixed entries. BlankLines uses the same bound.
        Do While i <= 64

            Dim tmpRCAComment As GlobalServerCalls.RCACommentEntry = _RCAComments(i)

            ' Blank slots are skipped but do not reset sDate. Lines with the same date on both
            ' sides of a blank slot still join one row.
            If tmpRCAComment.Comment.Trim <> "" Then
                ' A new group starts whenever the date differs from the previous non-blank line. A
                ' date that returns after another date starts a new row. For example, dates A, A,
                ' B, A give three rows of 2, 1 and 1 lines.
                If sDate <> FixDate(tmpRCAComment.CommentDate) Then
                    k = k + 1

                    ReDim Preserve larrComments.CommentDate(k)
                    larrComments.CommentDate(k) = FixDate(tmpRCAComment.CommentDate)
                    sComment = ""
                    intCommentLinesCount = 0
                End If
                sDate = FixDate(tmpRCAComment.CommentDate)

                If Trim(sComment) <> "" Then
                    ' Lines are joined with CrLf and counted. Three lines of one date give one
                    ' cell with two line breaks and a count of 3.
                    sComment = sComment & ControlChars.CrLf & tmpRCAComment.Comment
                    intCommentLinesCount += 1
                Else
                    sComment = tmpRCAComment.Comment
                    intCommentLinesCount = 1
                End If
                If Trim(sComment) <> "" Then
                    ReDim Preserve larrComments.Comment(k)
                    larrComments.Comment(k) = sComment

                    ReDim Preserve larrComments.CommentSize(k)
                    larrComments.CommentSize(k) = intCommentLinesCount

                End If
            End If
            tmpRCAComment = Nothing
            i = i + 1
        Loop

        Call ClearGrids()

        ' Each date group becomes one row. The row index equals lngIndex because the grid was
        ' cleared just above. RowHeight is set before each AddRow: 22 for one line plus 14 per
        ' extra line, so 3 lines give 50.
        For lngIndex = 0 To If(larrComments.Comment Is Nothing, -1, UBound(larrComments.Comment))
            'RowHeight=14 for every linecount for the current comment
            grdComments.RowHeight = (larrComments.CommentSize(lngIndex) - 1) * 14 + 22
            grdComments.AddRow()
            ' The column indexes 0 for date, 1 for text and 2 for line count must match
            ' FormatCommentGrid and the Selected properties.
            grdComments.SetCellValue(0, lngIndex, larrComments.CommentDate(lngIndex))
            grdComments.SetCellValue(1, lngIndex, larrComments.Comment(lngIndex))
            grdComments.SetCellValue(2, lngIndex, larrComments.CommentSize(lngIndex))
        Next lngIndex

        'Sorting ASC by the data column
        grdComments.Sort(grdComments.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        ' The sort just above compares the FixDate strings in column 0 as text. An empty grid
        ' makes GoToRow throw, and that error is ignored.
        Try
            grdComments.GoToRow(0)
        Catch ex As Exception
        End Try

        ' ------------------------------------------
        ' Load print grid
        ' ------------------------------------------
        sDate = ""
        intCommentLinesCount = 0
        k = -1

        ' The print grid gets one row per stored line up to CommentCount, blank lines included,
        ' rather than the grouped rows above.
        For lngIndex = 0 To CInt(_RCAComments.CommentCount) - 1
            Dim tmpRCAComment As GlobalServerCalls.RCACommentEntry = _RCAComments(lngIndex)

            ' The line counter restarts whenever the date differs from the previous entry. Dates
            ' A, A, B are numbered 001, 002, 001.
            If sDate <> FixDate(tmpRCAComment.CommentDate) Then intCommentLinesCount = 0

            grdPrintGrid.AddRow()
            intCommentLinesCount = intCommentLinesCount + 1
            k = k + 1
            grdPrintGrid.SetCellValue(0, k, FixDate(tmpRCAComment.CommentDate))
            ' PadLeft gives a three-digit line number, so 7 becomes "007".
            grdPrintGrid.SetCellValue(1, k, intCommentLinesCount.ToString.PadLeft(3, "0"c))
            grdPrintGrid.SetCellValue(2, k, tmpRCAComment.Comment)
            sDate = FixDate(tmpRCAComment.CommentDate)
            tmpRCAComment = Nothing
        Next lngIndex

        Call EnableDisableButtons()
    End Sub

    Private Sub PopulateCommentTypes()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub PopulateCommentTypes()
        ' Description : Fill the dropdown with the comment types
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim tmpRow As DataRow
        Try

            'Create a new table to hold tables
            dtCommentTypes = New DataTable("dtCommentTypes")
            dtCommentTypes.Columns.Add("Value", Type.GetType("System.String"))
            dtCommentTypes.Columns.Add("Description", Type.GetType("System.String"))

            ' Both Value and Description below are filled with the code, so the list shows codes
            ' only.
            Dim commentTypes As GlobalServerCalls.CommentType() = GlobalServerCalls.GetCommentTypes(EntryPoint._MySocketProxy, "000")
            ' Nothing, or a first element of Nothing, leaves the combo unbound and empty.
            If commentTypes Is Nothing OrElse commentTypes(0) Is Nothing Then Exit Try

            For Each tmpCommentType As GlobalServerCalls.CommentType In commentTypes

                'Create a new row.  Give it a code and a description and push it into the table
                tmpRow = dtCommentTypes.NewRow()
                tmpRow("Value") = tmpCommentType.Code
                tmpRow("Description") = tmpCommentType.Code
                dtCommentTypes.Rows.Add(tmpRow)
            Next

            dtCommentTypes.AcceptChanges()

            'Get the combo box preset
            With cboCommentType
                .Clear()
                .DataSource = dtCommentTypes
                .ValueMember = "Value"
                .DisplayMember = "Description"
                ' Nothing is preselected, so the user must pick a type and press Select. Sorted is
                ' False, which keeps the server order.
                .SelectedValue = ""
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .AutoCompleteMode = AutoCompleteMode.Suggest
                .Sorted = False
            End With

        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadEmpFields()

        Dim sTmp As String()
        Dim OutPutLine As New StringBuilder
        Dim strRetirementName As String

        With Me

            ' With no SSN, the fields and the status panel keep the previous employee's values.
            If _CurrentEmployee.SSN IsNot Nothing Then
                ' The SSN label is filled even while it is hidden. btnSSN only toggles its
                ' visibility.
                lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
                lblRetSys.Text = ""

                ' Both slots are preset to blank, so the output of GetSSN_ExtRef can be trimmed
                ' even if it fills neither.
                ReDim sTmp(1)

                OutPutLine.Append(Employee.getDisplayedName(_CurrentEmployee))
                OutPutLine.Append(Space(5))

                sTmp(0) = ""
                sTmp(1) = ""

                _SSNClass.GetSSN_ExtRef(_CurrentEmployee, sTmp)
                OutPutLine.Append(Trim(sTmp(0)))
                OutPutLine.Append(Space(1))
                OutPutLine.Append(Trim(sTmp(1)))

                ' "EmployeePanel" is the name given in SetUpStatusStrips. The text is the
                ' displayed name, five spaces, then the two values from GetSSN_ExtRef joined by
                ' one space.
                _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = OutPutLine.ToString

                qtxtDistrict.Text = _CurrentEmployee.District
                qtxtEmpType.Text = _CurrentEmployee.EmpType
                qtxtGender.Text = GetGenderDescription(GenderInfoToString(_CurrentEmployee.Gender))
                strRetirementName = ""

                For Each tmpRetMaster As D_RET_MASTER In If(_RetMasters, New D_RET_MASTER() {})
                    ' The first record with status "A" wins, and with none the name stays blank.
                    ' The parts are joined with single spaces, so a blank middle initial leaves
                    ' two spaces.
                    If tmpRetMaster.DrmStatus = "A" Then
                        strRetirementName = tmpRetMaster.DrmFirstName & " " & tmpRetMaster.DrmMidInit & " " & tmpRetMaster.DrmLastName
                        Exit For
                    End If
                Next

                qtxtRetireName.Text = strRetirementName
            End If
        End With
    End Sub
#End Region

#Region "Toolbar"
    Private Sub SetupIcons()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub SetupIcons()
        ' Description : Setting up toolbar icons
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version (from frmComments)
        ' ----------------------------------------------------------------------

        Me.Icon = GetTELTANORIcon("icoCONTACT24")

        ' -------------------------------------
        ' First set up the ever present icons
        ' -------------------------------------
        Me.tsmPrint.ToolTipText = "Print this Form"
        Me.tsmPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Me.tsmPrintGrid.ToolTipText = "Grid Output"
        Me.tsmPrintGrid.Image = GetTELTANORIcon("icoGRIDOUTPUT24").ToBitmap

        Me.tsmClose.ToolTipText = "Close this Form"
        Me.tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        ' ----------------------------------
        Me.tsmChange.ToolTipText = "Change Comment"
        Me.tsmChange.Image = GetTELTANORIcon("icoUP24").ToBitmap

        Me.tsmAdd.ToolTipText = "Add Comment"
        Me.tsmAdd.Image = GetTELTANORIcon("icoCREATE24").ToBitmap

        ' ----------------------------------
        ' Enable navigation pass-thrus
        ' ----------------------------------
        Me.tsmFirst.Image = GetTELTANORIcon("icoSTART24").ToBitmap
        Me.tsmNext.Image = GetTELTANORIcon("icoNEXT24").ToBitmap
        Me.tsmPrevious.Image = GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        Me.tsmLast.Image = GetTELTANORIcon("icoLAST24").ToBitmap

        ' -------------------------------------
        ' First set up the ever present icons
        ' -------------------------------------
        Me.tsbClose.ToolTipText = "Close [F12]"
        Me.tsbClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        ' ----------------------------------
        Me.tsbChange.ToolTipText = "Change Comment [Ctrl + F9]"
        Me.tsbChange.Image = GetTELTANORIcon("icoUP24").ToBitmap

        Me.tsbAdd.ToolTipText = "Add Comment [Ctrl + F6]"
        Me.tsbAdd.Image = GetTELTANORIcon("icoCREATE24").ToBitmap

        ' ----------------------------------
        ' Enable navigation pass-thrus
        ' ----------------------------------
        Me.tsbPrintForm.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Me.tsbPrintGrid.ToolTipText = "Grid Output [Shift + F11]"
        Me.tsbPrintGrid.Image = GetTELTANORIcon("icoGRIDOUTPUT24").ToBitmap

        Me.tsbFirst.ToolTipText = "First employee [Shift + F5]"
        Me.tsbFirst.Image = GetTELTANORIcon("icoSTART24").ToBitmap

        Me.tsbNext.ToolTipText = "Next employee [F6]"
        Me.tsbNext.Image = GetTELTANORIcon("icoNEXT24").ToBitmap

        Me.tsbPrevious.ToolTipText = "Previous employee [F5]"
        Me.tsbPrevious.Image = GetTELTANORIcon("icoPREVIOUS24").ToBitmap

        Me.tsbLast.ToolTipText = "Last employee [Shift + F6]"
        Me.tsbLast.Image = GetTELTANORIcon("icoLAST24").ToBitmap
    End Sub

    Private Sub SetUpStatusStrips()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub SetUpStatusStrips()
        ' Description : Setting up toolbar status strips
        ' Parameters  : 
        ' Returns     : none
        ' Modification history:
        ' 03-2010   Genesis Version
        ' ----------------------------------------------------------------------

        _SSManager = New TELTANORStatusStripManager(Me)

        ' Call the base class and setup your form for status strip output as well as progress bar.
        Call _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, _
                                          TELTANORStatusStripMode.ECUADOR, DATA_FORM_MODE.dfINQUIRE)

        ' ----------------------------------
        ' Change things as needed
        ' ----------------------------------
        Try
            ' ----------------------------------
            ' Lower status strip
            ' ----------------------------------
            Dim tsRU As ToolStripItem = _SSManager.MessagePanel
            Dim tsPL As ToolStripItem = _SSManager.ProgressbarPanel
            Dim tsM As ToolStripItem = _SSManager.DataAccessModePanel

            ' ----------------------------------
            ' Upper status strip
            ' ----------------------------------
            Dim tsRUMainInfo As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            ' TryCast yields Nothing if Add did not return a ToolStripStatusLabel. The property
            ' set then throws into the Catch and the upper strip is not rebuilt.
            TryCast(tsRUMainInfo, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(tsRUMainInfo, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            tsRUMainInfo.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' LoadEmpFields finds this panel by this name.
            tsRUMainInfo.Name = "EmployeePanel"
            tsRUMainInfo.AutoSize = True
            tsRUMainInfo.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            tsRUMainInfo.Text = "Employee Name"

            Dim tsDirtyPanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(tsDirtyPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(tsDirtyPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            tsDirtyPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            tsDirtyPanel.Name = "DirtyPanel"
            tsDirtyPanel.AutoSize = True
            tsDirtyPanel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            tsDirtyPanel.Text = ""

            ' ----------------------------------
            ' upper
            ' ----------------------------------
            _SSManager.UpperStatusStrip.Items.Clear()
            ' The upper strip is cleared and refilled to fix the order: employee, message,
            ' progress bar, mode, then the dirty panel.
            _SSManager.UpperStatusStrip.Items.Add(tsRUMainInfo)
            _SSManager.UpperStatusStrip.Items.Add(tsRU)
            _SSManager.UpperStatusStrip.Items.Add(tsPL)
            _SSManager.UpperStatusStrip.Items.Add(tsM)
            _SSManager.UpperStatusStrip.Items.Add(tsDirtyPanel)

        Catch ex As Exception
#If DEBUG Then
            DebuggerDotNetBox(ex.ToString)
#End If
        End Try

        Try
            _SSManager.DataAccessModePanel.Text = "Change"

            ' ----------------------------------
            ' Progress bar setup
            ' ----------------------------------
            tspProgress = _SSManager.ProgressbarPanel
            With tspProgress
                ' The marquee bar is hidden until something shows it.
                .Visible = False
                .ForeColor = Color.LightCoral
                .Minimum = 0
                .Maximum = 100
                .Step = 1
                .Value = 0
                .MarqueeAnimationSpeed = 250
                .Style = ProgressBarStyle.Marquee
            End With

            ' ---------------------------------------
            ' Set the colors
            ' ---------------------------------------
            _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
            _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

        Catch ex As Exception
#If DEBUG Then
            DebuggerDotNetBox(ex.ToString)
#End If
        End Try
    End Sub
#End Region

#Region "Grid"
    Private Sub FormatCommentGrid()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub FormatCommentGrid()
        ' Description : Set up comments grid
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------

        'Add three columns first
        With grdComments
            ' The column order must match the SetCellValue and Item indexes: 0 Date, 1 Comments, 2
            ' the hidden line count.
            .Columns.Add("Date", "Date")
            .Columns("Date").HeaderText = "Date"
            .Columns("Date").Width = 100
            .Columns("Date").ReadOnly = True
            .Columns("Date").Visible = True

            .Columns.Add("Comments", "Comments")
            .Columns("Comments").HeaderText = "Comments"
            .Columns("Comments").Width = 449
            .Columns("Comments").ReadOnly = True
            .Columns("Comments").Visible = True

            ' This hidden column is one pixel wide and is read by SelectedCommentLines.
            .Columns.Add("CommentsRowNumber", "CommentsRowNumber")
            .Columns("CommentsRowNumber").HeaderText = "CommentsRowNumber"
            .Columns("CommentsRowNumber").Width = 1
            .Columns("CommentsRowNumber").ReadOnly = True
            .Columns("CommentsRowNumber").Visible = False
        End With

        ' Saved settings are applied only after the columns exist. The key "frmComments" matches
        ' the one used in SaveSettings.
        LoadGridSettings(grdComments, True, True, False, "frmComments")

        'Add three columns first
        With grdPrintGrid

            .Columns.Add("Date", "Date")
            .Columns("Date").HeaderText = "Date"
            .Columns("Date").Width = 100
            .Columns("Date").ReadOnly = True
            .Columns("Date").Visible = True

            ' The order Date, Line, Comments matches the indexes used when filling grdPrintGrid in
            ' LoadCommentData.
            .Columns.Add("Line", "Line")
            .Columns("Line").HeaderText = "Line"
            .Columns("Line").Width = 50
            .Columns("Line").ReadOnly = True
            .Columns("Line").Visible = True

            .Columns.Add("Comments", "Comments")
            .Columns("Comments").HeaderText = "Comments"
            .Columns("Comments").Width = 449
            .Columns("Comments").ReadOnly = True
            .Columns("Comments").Visible = True

        End With

    End Sub

    Private Sub ClearGrids()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub ClearGrids()
        ' Description : Clear data in grids
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Try
            grdComments.Rows.Clear()
            grdPrintGrid.Rows.Clear()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Employee Loader"
    Private Sub ShowFirstEmployee()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub ShowFirstEmployee()
        ' Description : Displays the comments for the First employee from the arraylist in 
        '               the pool
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim i As Integer = -1
        Dim employeeNext As Integer = -1

        ' ------------------------------------------------------------------
        ' make sure that the array is populated
        ' ------------------------------------------------------------------
        mnuMain.Enabled = False
        ' Menu and toolbar stay disabled during the load because GetRetMaster pumps messages.
        ' Without this, a second navigation click could start while the first is still loading.
        ToolStrip1.Enabled = False

        ' ------------------------------------------------------------------
        ' Test for the array
        ' ------------------------------------------------------------------
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            ' ------------------------------------------------------------------
            ' Get the index of the first record
            ' ------------------------------------------------------------------
            Try
                ' FromStructure builds a new object, so it is found only if Employee equality
                ' compares by value. Otherwise IndexOf returns -1 and the current employee stays
                ' on screen.
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' ------------------------------------------------------------------
            ' Test the index
            ' ------------------------------------------------------------------
            If i >= 0 Then

                ' ------------------------------------------------------------------
                ' if it is not the first element, set the index = 0
                ' ------------------------------------------------------------------
                If i <> 0 Then
                    ' When the current employee is already first, employeeNext stays -1 and
                    ' nothing is reloaded.
                    employeeNext = 0
                End If

                ' ------------------------------------------------------------------
                ' fire the event
                ' ------------------------------------------------------------------
                If employeeNext >= 0 Then
                    Me.CurrentEmployee = EDFromEmployeePoolArray(employeeNext)

                    Call LoadData()
                End If
            End If
        End If
        ' ------------------------------------------------------------------
        ' all done
        ' ------------------------------------------------------------------
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    Private Sub ShowPreviousEmployee()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub ShowPreviousEmployee()
        ' Description : Displays the comments for the previous employee from the arraylist in 
        '               the pool
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim i As Integer = -1
        Dim employeeNext As Integer = -1

        ' ------------------------------------------------------------------
        ' make sure that the array is populated
        ' ------------------------------------------------------------------
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        ' ------------------------------------------------------------------
        ' Test for the array
        ' ------------------------------------------------------------------
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            ' ------------------------------------------------------------------
            ' Get the index of the previous record
            ' ------------------------------------------------------------------
            Try
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                        Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' ------------------------------------------------------------------
            ' Test the index
            ' ------------------------------------------------------------------
            If i >= 0 Then

                ' ------------------------------------------------------------------
                ' if it is not the first element, set the index = i -1
                ' ------------------------------------------------------------------
                If i <> 0 Then
                    ' On the first employee there is no previous one, so employeeNext stays -1 and
                    ' nothing changes.
                    employeeNext = i - 1
                End If

                ' ------------------------------------------------------------------
                ' fire the event
                ' ------------------------------------------------------------------
                If employeeNext >= 0 Then

                    Me.CurrentEmployee = EDFromEmployeePoolArray(employeeNext)
                    Call LoadData()
                End If
            End If
        End If
        ' ------------------------------------------------------------------
        ' all done
        ' ------------------------------------------------------------------
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    Private Sub ShowLastEmployee()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub ShowLastEmployee()
        ' Description : Displays the comments for the Last employee from the arraylist in 
        '               the pool
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim i As Integer = -1
        Dim employeeNext As Integer = -1
        ' ------------------------------------------------------------------
        ' make sure that the array is populated
        ' ------------------------------------------------------------------
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        ' ------------------------------------------------------------------
        ' Test for the array
        ' ------------------------------------------------------------------
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            ' ------------------------------------------------------------------
            ' Get the index of the current record
            ' ------------------------------------------------------------------
            Try
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' ------------------------------------------------------------------
            ' Test the index
            ' ------------------------------------------------------------------
            If i >= 0 Then

                ' ------------------------------------------------------------------
                ' if its not at the last element, set the index
                ' to the last element
                ' ------------------------------------------------------------------
                If i < (EmployeeLoader.EmployeePoolArray.Length - 1) Then
                    ' When the current employee is already last, employeeNext stays -1 and nothing
                    ' is reloaded.
                    employeeNext = (EmployeeLoader.EmployeePoolArray.Length - 1)
                End If

                ' ------------------------------------------------------------------
                ' fire the event
                ' ------------------------------------------------------------------
                If employeeNext >= 0 Then

                    Me.CurrentEmployee = EDFromEmployeePoolArray(employeeNext)
                    Call LoadData()
                End If
            End If
        End If
        ' ------------------------------------------------------------------
        ' all done
        ' ------------------------------------------------------------------
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()

    End Sub

    Private Sub ShowNextEmployee()
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Sub ShowNextEmployee()
        ' Description : Displays the comments for the Next employee from the arraylist in 
        '               the pool
        ' Parameters  : none
        ' Returns     : none
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim i As Integer = -1
        Dim employeeNext As Integer = -1

        ' ------------------------------------------------------------------
        ' make sure that the array is populated
        ' ------------------------------------------------------------------
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        ' ------------------------------------------------------------------
        ' Test for the array
        ' ------------------------------------------------------------------
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            ' ------------------------------------------------------------------
            ' Get the index of the next record
            ' ------------------------------------------------------------------
            Try
                i = Array.IndexOf(EmployeeLoader.EmployeePoolArray, _
                                 Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
            End Try

            ' ------------------------------------------------------------------
            ' Test the index
            ' ------------------------------------------------------------------
            If i >= 0 Then

                ' ------------------------------------------------------------------
                ' if its not at the last element, set the index
                ' to the next element
                ' ------------------------------------------------------------------
                If i < (EmployeeLoader.EmployeePoolArray.Length - 1) Then
                    ' On the last employee there is no next one, so employeeNext stays -1 and
                    ' nothing changes.
                    employeeNext = i + 1
                End If

                ' ------------------------------------------------------------------
                ' fire the event
                ' ------------------------------------------------------------------
                If employeeNext >= 0 Then

                    Me.CurrentEmployee = EDFromEmployeePoolArray(employeeNext)
                    Call LoadData()
                End If
            End If
        End If

        ' ------------------------------------------------------------------
        ' all done
        ' ------------------------------------------------------------------
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Converts the pool entry at IDX back to EMP_DATA. IDX must lie within the pool array.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        ' ----------------------------------------------------------------------
        ' Procedure   : Private Function EDFromEmployeePoolArray()
        ' Description : Returns the ED from the array list
        ' Parameters  : IDX - index in the pool
        ' Returns     : the employee data
        ' Modification history:
        ' 03-2009   Genesis Version
        ' ----------------------------------------------------------------------
        Dim ThisEmployee As Employee = New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, _
                                                    EmployeeLoader.EmployeePoolArray(IDX).SSN)

        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))

    End Function
#End Region

#Region "Retirement Master"

    ' -------------------------------------------------
    ' Object Declarations
    ' -------------------------------------------------

    Private WithEvents _RetMaster As New RetMaster
    ''' <summary>
    ''' Holds the records of the last completed retirement master search, read by LoadEmpFields.
    ''' </summary>
    Private _RetMasters As TELTANORSystem.Databases.RETSYS.D_RET_MASTER()
    Private _RetMasterRecs As Collection

    ' --------------------------------------
    ' a bit of housekeeping
    ' --------------------------------------
    Private _IsSearching As Boolean
    ''' <summary>
    ''' _IsSearching is True from the request until the data arrives, and _IsProcessing is True
    ''' while the received records are parsed. GetRetMaster waits on both.
    ''' </summary>
    Private _IsProcessing As Boolean

    Private Sub GetRetMaster()
        ' -----------------------------------------------------------------------
        ' purpose: retrieves record(s) from Retmaster file from server based on the search parms
        ' -----------------------------------------------------------------------

        ' ---------------------------------------------------
        ' Dim an object Retmaster here as a local,
        ' because the module level retmaster needs to have
        ' the searchparms filled in
        ' ---------------------------------------------------
        Dim tmpRetMaster As New RetMaster
        ' -----------------------------------------------------
        ' skip if a search is already running
        ' -----------------------------------------------------
        If _IsSearching Or _IsProcessing Then
            ' A call made while a search is still pending returns at once, leaving _RetMasters as
            ' the previous search left it.
            Exit Sub
        End If

        ' -----------------------------------------------------
        ' load the search parms
        ' -----------------------------------------------------
        Dim SearchParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        ' SearchParms is read, edited and then assigned back to the property, so the change takes
        ' effect whether its type is a structure or a class.
        SearchParms.SSN = _CurrentEmployee.SSN
        SearchParms.District = _CurrentEmployee.District
        SearchParms.Status = "  "

        ' -----------------------------------------------------
        ' Games in motion
        ' -----------------------------------------------------
        _RetMaster.SearchParms = SearchParms
        ' The handler is attached for each request and detached again in RetMasterDataRcvd, so it
        ' runs once per request and does not stack up.
        Try
            ' -----------------------------------------------------
            ' event handler
            ' -----------------------------------------------------
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

            ' -----------------------------------------------------
            ' flag
            ' -----------------------------------------------------
            _IsSearching = True
            _IsProcessing = False
            ' -----------------------------------------------------
            ' Get the appropriate record from the server
            ' -----------------------------------------------------
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)

            ' Blocks here but keeps pumping messages with DoEvents until RetMasterDataRcvd clears
            ' both flags. LoadEmpFields runs right after GetRetMaster and depends on _RetMasters
            ' being rebuilt by then.
            While _IsSearching Or _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            End While


        Catch ex As Exception
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
#If DEBUG Then
            Call DebuggerDotNetBox(ex.ToString)
#End If
        End Try
    End Sub

    ' ----------------------------------------------------------------------
    ' Procedure   : Private Sub RetMasterDataRcvd()
    ' Description : Retirement master records received
    ' Parameters  : none
    ' Returns     : none
    ' Modification history:
    ' 02-2013   Genesis Version
    ' ----------------------------------------------------------------------
    Private Sub RetMasterDataRcvd()
        ' ------------------------------------------------------------------------
        ' load the local collection
        ' ------------------------------------------------------------------------
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        ' _IsProcessing is raised before _IsSearching is dropped, so the wait loop in GetRetMaster
        ' never sees both False before _RetMasters has been rebuilt below.
        _IsProcessing = True      'processing flag
        _IsSearching = False

        ' ------------------------------------------------------------------------
        ' read the locally collected retirement master records
        ' ------------------------------------------------------------------------
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            _RetMasterRecs = New Collection
        End Try

        Dim aDrmRecord As D_RET_MASTER
        Dim iLoop As Integer = 0

        ' When no records come back, Count - 1 is -1 and ReDim gives an empty array, so
        ' LoadEmpFields shows a blank retirement name.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)

        ' Each item in the collection is a record string, parsed with the server's data type into
        ' a D_RET_MASTER.
        For Each _comp As String In _RetMasterRecs
            aDrmRecord = New D_RET_MASTER("")
            aDrmRecord = aDrmRecord.FromString(_comp, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(iLoop) = aDrmRecord
            iLoop += 1
        Next

        _IsProcessing = False
    End Sub
#End Region

    ''' <summary>
    ''' Three parallel arrays with one entry per date group, grown with ReDim Preserve. The same
    ''' index refers to the same group in all three.
    ''' </summary>
    Private Structure HoldComments
        Dim CommentDate() As String
        Dim Comment() As String
        Dim CommentSize() As Integer
    End Structure

End Class
