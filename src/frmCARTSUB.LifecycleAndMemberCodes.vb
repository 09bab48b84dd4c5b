' Runs the form's lifecycle and builds its member-code lists. Loading restores saved grid widths
' and window bounds, sets up controls, and takes the selected employee from the main form. It then
' loads master data, employee fields, member codes and records in that order before switching to
' data mode. Closing asks for confirmation only when there are unsaved changes, and it saves the
' layout. Member codes from _RetirementSystemDictionary feed two Value/Description tables: one in
' dictionary order for the grid's combo cells, and one ordered by name through a sorted
' dictionary.
Option Explicit On
Imports TELTANORSystem.TELTANORDatabaseAPI.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.PERPAY
Imports SolteZa.modGlobal

Partial Friend Class frmCARTSUB
    Inherits System.Windows.Forms.Form

    Private _SSNClass As SSNClass = New SSNClass
    Private m_Middle As Single = 0.0
    Private m_Delta As Single = 0.1
    Private _dtMemberCodes As DataTable = New DataTable("dtMemberCodes")
    Private _dtMemberCodesSortedByName As DataTable = New DataTable("dtMemberCodesSortedByName")
    ''' <summary>
    ''' Keyed by MrsName, so names that repeat get ChrW(7) characters appended to stay unique. For
    ''' example, a second "Police" becomes "Police" plus one ChrW(7), and a third gets two.
    ''' </summary>
    Private _MemberCodesSortedByDescDic As New SortedDictionary(Of String, IMasterfileRetriever)
    Private ReadOnly _DEFAULTDESC As String = "Retirement Comments"
    Private _RetMaster As RetMaster = New RetMaster()

    ''' <summary>
    ''' Read/Write property to associate the LinkNode with this form.
    ''' </summary>
    Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    ''' <summary>
    ''' The handler is attached once per type, so every open instance shares the single _PinkON
    ''' value that it updates.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Private Sub DataForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This is reset on each attempt, so _CloseCancelled always reflects the latest close
        ' request.
        _CloseCancelled = False
        If IsDirty Then
            Me.BringToFront()
            Me.Focus()
            ' When the user declines, the close is cancelled and the layout is not saved.
            If Not ConfirmClose(Description(), "Confirm Closing ") Then
                e.Cancel = True
                _CloseCancelled = True
                Exit Sub
            End If
        End If

        ' Location and size are saved only in the normal state. Otherwise an empty settings key
        ' and no form are passed, so only the column widths are stored.
        If Me.WindowState = FormWindowState.Normal Then
            SaveColumnWidthsLocSize(Me, qgSubs, SettingsCARTSUBFormColWidths, SettingsCARTSUBFormLocSize, Nothing, Nothing)
        Else
            SaveColumnWidthsLocSize(Nothing, qgSubs, SettingsCARTSUBFormColWidths, "", Nothing, Nothing)
        End If
    End Sub

    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlSubKeyComments.Text = ""
        qlOthers.Text = ""

        ' Fewer than 7 saved widths means no usable saved layout. The flag makes
        ' PopulateMemberCodes size the colRS column from its longest description instead.
        If SettingsCARTSUBFormColWidths Is Nothing OrElse SettingsCARTSUBFormColWidths.Length < 7 Then
            _SetRSColumnWidth = True
        End If

        SetupColumnsLocSize(Me, qgSubs, SettingsCARTSUBFormColWidths, SettingsCARTSUBFormLocSize, Nothing, Nothing)

        SetupIcons()
        SetupGrid()
        SetUpStatusStrips()
        SetupGender()
        btnSSN.Enabled = EnableSSNBtn()

        ' CurrentEmployee must be set before GetRetMaster and LoadEmpFields run below.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

        GetRetMaster()
        LoadEmpFields()
        PopulateMemberCodes()

        GetRecords()

        Mode = DATA_FORM_MODE.DATA_MODE
        _IsLoaded = True
    End Sub

    Private Sub frmCARTSUB_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Exceptions are swallowed so that a caption failure never interrupts painting.
        Try
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Activate()
        ' Required fields are looked up after the form is visible and activated.
        GetMyRequiredFields()
    End Sub

    Private Sub SetupGrid()
        SetupGridColumnHeaders(qgSubs)
    End Sub

    Public Sub PopulateMemberCodes()
        Try
            Dim r As DataRow, s As DataColumn, t As DataColumn


            ' The name-sorted table is rebuilt first, with its columns and blank row, because
            ' PopulateMemberCodesSortedByDesc only adds rows to it.
            Call SetupSortByDesc()
            'Create a new DataTable

            _dtMemberCodes = New DataTable()
            '' Create 1st Column
            s = New DataColumn()
            s.ColumnName = "Value"
            s.DataType = System.Type.GetType("System.String")
            '' 2nd Column
            t = New DataColumn()
            t.ColumnName = "Description"
            t.DataType = System.Type.GetType("System.String")


            ' Add both
            _dtMemberCodes.Columns.Add(s)
            _dtMemberCodes.Columns.Add(t)


            'add blank value first
            r = _dtMemberCodes.NewRow
            ' The blank first row gives the combo cells a "no selection" choice.
            r("Value") = ""
            r("Description") = ""
            _dtMemberCodes.Rows.Add(r)

            Dim DicEnum = _RetirementSystemDictionary.GetEnumerator
            'Value as above looks like the pair
            While DicEnum.MoveNext
                Dim mnr As M_RET_SYSTEM = DicEnum.Current.Value
                r = _dtMemberCodes.NewRow
                ' The code is forced to a fixed two characters padded with '0'. The same text is
                ' used as the value and as the prefix of the description.
                r("Value") = GetFixedLengthString(mnr.MrsCode, 2, "0"c, False)
                r("Description") = GetFixedLengthString(mnr.MrsCode, 2, "0"c, False) + " - " + mnr.MrsName
                _dtMemberCodes.Rows.Add(r)

                'Add it to _MemberCodesSortedByDescDic
                Dim cnt As Integer = 0
                Dim pad As String = ""
                ' The key is lengthened one ChrW(7) at a time until it is free, so Add below
                ' cannot throw for a duplicate name.
                While _MemberCodesSortedByDescDic.ContainsKey(mnr.MrsName + pad)
                    cnt += 1
                    pad &= ChrW(7)
                End While
                _MemberCodesSortedByDescDic.Add(mnr.MrsName + pad, mnr)

            End While
            _dtMemberCodes.AcceptChanges()

            PopulateMemberCodesSortedByDesc()
            ' The width comes from the code-order table, including its blank row.
            LongestItem = GetLongestItem(_dtMemberCodes)
            If _SetRSColumnWidth Then
                qgSubs.Columns("colRS").Width = LongestItem
            End If
            For Each r1 As DataGridViewRow In qgSubs.Rows
                Dim cmb As DataGridViewComboBoxCell = CType(r1.Cells("colRS"), DataGridViewComboBoxCell)
                ' Each cell is given its own copy of the table rather than sharing one instance.
                cmb.DataSource = _dtMemberCodes.Copy()
                cmb.ValueMember = "Value"
                cmb.DisplayMember = "Description"
            Next

        Catch ex As Exception
            'do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Measures every Description with the form's font and returns the widest in pixels. The extra
    ''' "W" leaves room beyond the text. An error stops the scan but still returns the widest found
    ''' so far.
    ''' </summary>
    Private Function GetLongestItem(dtValueDecription As DataTable) As Integer
        Dim g As Graphics = CreateGraphics()
        Dim s As SizeF
        Dim longest As Single
        Dim sz As String
        Try
            For i As Integer = 0 To dtValueDecription.Rows.Count - 1
                sz = dtValueDecription.Rows(i)("Description").ToString + "W"
                s = g.MeasureString(sz, Me.Font)
                If s.Width > longest Then
                    longest = s.Width
                End If
            Next
        Catch ex As Exception
            'do nothing.
        Finally
            ' The Graphics object comes from CreateGraphics, so it is released here even when
            ' measuring fails.
            g.Dispose()
        End Try
        ' CInt rounds the Single, so a widest measure of 123.6 becomes 124.
        GetLongestItem = CInt(longest)

    End Function

    Private Sub PopulateMemberCodesSortedByDesc()
        Try
            Dim r1 As DataRow

            ' SortedDictionary enumerates in key order, so rows come out ordered by name, and
            ' padded duplicates follow their plain name.
            Dim DicEnum = _MemberCodesSortedByDescDic.GetEnumerator
            'Value as above looks like the pair
            While DicEnum.MoveNext
                Dim mnr As M_RET_SYSTEM = DicEnum.Current.Value
                r1 = _dtMemberCodesSortedByName.NewRow
                r1("Value") = mnr.MrsCode
                ' The code is padded to six characters with spaces here, unlike the two-character
                ' '0' padding in _dtMemberCodes.
                r1("Description") = CoreRoutines.GetFixedLengthString(mnr.MrsCode, 6, " "c, True) + " - " + mnr.MrsName
                _dtMemberCodesSortedByName.Rows.Add(r1)
            End While
            _dtMemberCodesSortedByName.AcceptChanges
        Catch ex As Exception
            'do nothing.
        End Try
    End Sub

    Private Sub SetupSortByDesc()
        Try
            Dim r As DataRow, s As DataColumn, t As DataColumn

            ' A fresh table replaces the old one, discarding any earlier rows.
            _dtMemberCodesSortedByName = New DataTable()
            '' Create 1st Column
            s = New DataColumn()
            s.ColumnName = "Value"
            s.DataType = System.Type.GetType("System.String")
            '' 2nd Column
            t = New DataColumn()
            t.ColumnName = "Description"
            t.DataType = System.Type.GetType("System.String")


            ' Add both
            _dtMemberCodesSortedByName.Columns.Add(s)
            _dtMemberCodesSortedByName.Columns.Add(t)

            'Add blank value first
            r = _dtMemberCodesSortedByName.NewRow
            r("Value") = ""
            r("Description") = ""
            _dtMemberCodesSortedByName.Rows.Add(r)
            ' AcceptChanges marks the blank row as unchanged, so the table starts with no pending
            ' changes.
            _dtMemberCodesSortedByName.AcceptChanges()
        Catch ex As Exception
            'do nothing
        End Try

    End Sub

End Class
