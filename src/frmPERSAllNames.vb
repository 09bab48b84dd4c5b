' Shows, in a read-only grid, the retirement master records (district, last name, first name,
' middle initial) returned by the server for the current employee's SSN. On load it restores the
' saved form layout and builds the grid columns by hand. It then sends one server command through
' the shared socket proxy and pumps the message loop until the receive handler or the timeout
' handler clears the shared processing flag. The receive handler parses each returned record into
' a DataTable row, and LoadData binds that table to the grid. Closing saves the form and grid
' layout under the same grid key that FormatMainGrid reads.
Imports System.Math
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports System.Windows.Forms

Public Class frmPERSAllNames

    Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            _Mode = value
            Try
                ' When the constructor sets Mode, _SSManager is still Nothing because Form1_Load
                ' creates it later, so this call throws and the empty Catch absorbs it. Form1_Load
                ' repeats the same setup once the manager exists.
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Normal, Mode)
            Catch ex As Exception
            End Try
            ' While _InitialLoad is True (the fetch-and-bind phase of Load), field enabling is
            ' left to LoadData instead of running here.
            If _InitialLoad = False Then
                EnableDisableFields()
            End If
        End Set
    End Property

#Region " MASTER DECLARATIONS "

    ''' <summary>
    ''' Shared by every instance of this form. GetRetirementMasters spins on it, and it is cleared
    ''' by the receive handler, by the timeout handler, or by the early exit when no records arrive.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _MySocket As TELTANORSocketProxy
    ''' <summary>
    ''' GetRetirementMasters replaces this instance, so LoadData must bind after the fetch or the
    ''' grid would show the discarded empty table.
    ''' </summary>
    Private _dtMasterRecs As New DataTable
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    Private _SSManager As TELTANORStatusStripManager
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Its SSN is the key sent in the server request during Load, so it must be supplied through
    ''' the constructor before the form is shown.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA
#End Region
    Sub New(formMode As TELTANOREnumerations.DATA_FORM_MODE, ByRef CurrEmp As Employee.EMP_DATA)
        InitializeComponent()
        Me.Mode = formMode
        _CurrentEmployee = CurrEmp
    End Sub

    Private Sub frmPERSAllNames_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Despite its name, this handles MouseMove, so any mouse movement over the form clears the
    ''' status text, just as a keypress does.
    ''' </summary>
    Private Sub frmPERSAllNames_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub
    ''' <summary>
    ''' The order matters here. Columns are built before binding because AutoGenerateColumns is off
    ''' and cells map by DataPropertyName. The server fetch runs synchronously inside Load, so the
    ''' form appears only after the reply or the timeout.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetupIcons()
        LoadSettings()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Normal, Mode)
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        FormatMainGrid()
        _InitialLoad = True
        GetRetirementMasters()
        LoadData()
        _InitialLoad = False
        setupFormCaption()
    End Sub
    Private Sub frmPERSAllNames_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

#Region " CONTROL ROUTINES "
    Private Sub mnuReturnMain_Click(sender As Object, e As EventArgs) Handles mnuReturnMain.Click, tsbReturnMain.Click
        ' The wait cursor doubles as a re-entry guard: a second menu or toolbar click while one of
        ' these handlers is running is ignored.
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            Me.Close()
        Catch Ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub mnuGridOutput_Click(sender As Object, e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            grdMain.OutputGrid()
        Catch Ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsbPrintScreen_Click(sender As System.Object, e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            TELTANORFormPrinter.PrintForm(Me, True, True)
        Catch Ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " LOAD DATA "
    ''' <summary>
    ''' FormatMainGrid left the grid editable. Setting ReadOnly here after binding makes the final
    ''' state read-only.
    ''' </summary>
    Private Sub LoadData()
        Try
            Dim bsMain As New BindingSource
            bsMain.DataSource = _dtMasterRecs
            grdMain.DataSource = bsMain
            grdMain.ReadOnly = True

            EnableDisableFields()
        Catch Ex As Exception
        End Try
    End Sub

#End Region

#Region " SETTINGS "
    Private Sub EnableDisableFields()
    End Sub
    Private Sub LoadSettings()
        Dim F As Form = Me
        SaveCustomSettings.LoadFormSettings(F, 540, 529, "")
    End Sub
    Private Sub SaveSettings()
        Dim F As Form = Me
        SaveCustomSettings.SaveFormSettings(F, "")
        Dim g As TELTANORGridNET = grdMain
        ' Saved under the key "frmPERSAllNamesGrid", the same key FormatMainGrid loads from, so
        ' column widths and order persist between sessions.
        SaveCustomSettings.SaveGridSettings(g, True, True, True, "frmPERSAllNamesGrid")
        grdMain = g
    End Sub
#End Region

    Private Sub setupFormCaption()
        Try
            CoreRoutines.SetupFormCaption(Me, "All Districts Retirement Master", GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FormatMainGrid()
        With grdMain
            ' With auto-generation off, only the four columns below appear. Each DataPropertyName
            ' must match a column name added in GetRetirementMasters, including the "Inital"
            ' spelling, or those cells stay blank.
            CType(grdMain, DataGridView).AutoGenerateColumns = False
            If Debugger.IsAttached = False Then
                ' Set only when no debugger is attached, so tabbing behaves differently during a
                ' debug session.
                .AutoTabInReadOnlyCell = True
            End If
            .GridFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            grdMain.AllowUserToOrderColumns = True
            grdMain.RowHeadersWidth = 25
            grdMain.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            'District
            grdMain.Columns.Add("District", "District")
            grdMain.Columns("District").HeaderText = "DI"
            grdMain.Columns("District").Width = 40
            grdMain.Columns("District").ReadOnly = True
            grdMain.Columns("District").Visible = True
            grdMain.Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            grdMain.Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grdMain.Columns("District").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            grdMain.Columns("District").DataPropertyName = "District"

            'L Name
            grdMain.Columns.Add("LastName", "LastName")
            grdMain.Columns("LastName").HeaderText = "Last Name"
            grdMain.Columns("LastName").Width = 189
            grdMain.Columns("LastName").ReadOnly = True
            grdMain.Columns("LastName").Visible = True
            grdMain.Columns("LastName").SortMode = DataGridViewColumnSortMode.NotSortable
            grdMain.Columns("LastName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            grdMain.Columns("LastName").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            grdMain.Columns("LastName").DataPropertyName = "LastName"

            'F Name
            grdMain.Columns.Add("FirstName", "FirstName")
            grdMain.Columns("FirstName").HeaderText = "First Name"
            grdMain.Columns("FirstName").Width = 189
            grdMain.Columns("FirstName").ReadOnly = True
            grdMain.Columns("FirstName").Visible = True
            grdMain.Columns("FirstName").SortMode = DataGridViewColumnSortMode.NotSortable
            grdMain.Columns("FirstName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            grdMain.Columns("FirstName").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            grdMain.Columns("FirstName").DataPropertyName = "FirstName"

            'M Name
            grdMain.Columns.Add("Inital", "Inital")
            grdMain.Columns("Inital").HeaderText = "MI"
            grdMain.Columns("Inital").Width = 40
            grdMain.Columns("Inital").ReadOnly = True
            grdMain.Columns("Inital").Visible = True
            grdMain.Columns("Inital").SortMode = DataGridViewColumnSortMode.NotSortable
            grdMain.Columns("Inital").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            grdMain.Columns("Inital").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            grdMain.Columns("Inital").DataPropertyName = "Inital"
        End With
        ' Applied after the columns exist, so stored user layout overrides the default widths set
        ' above.
        SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmPERSAllNamesGrid")
    End Sub

    Private Sub SetupIcons()
        mnuReturnMain.ToolTipText = "Close [F12]"
        mnuReturnMain.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()

        tsbReturnMain.ToolTipText = "Close [F12]"
        tsbReturnMain.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()


        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
    End Sub

    ''' <summary>
    ''' Blocks the UI thread until the server replies or times out, filling _dtMasterRecs through
    ''' ProcessGetRetirementMasters. It returns True whenever it reaches the end.
    ''' </summary>
    Friend Function GetRetirementMasters() As Boolean

        ' The shared callback is set to cache records and is cleared first, so the handler reads
        ' only this reply's records, without leftovers from an earlier request.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        'Setup DataTable
        Try
            ' A new table on every call keeps repeated calls from accumulating rows or adding the
            ' columns twice.
            _dtMasterRecs = Nothing
            _dtMasterRecs = New DataTable
            With _dtMasterRecs
                .Clear()
                Try
                    .Columns.Add("District", Type.GetType("System.String"))
                    .Columns.Add("LastName", Type.GetType("System.String"))
                    .Columns.Add("FirstName", Type.GetType("System.String"))
                    .Columns.Add("Inital", Type.GetType("System.String"))
                Catch ex As Exception
                End Try
            End With
        Catch ex As Exception
        End Try
        Dim strInfo As String = ""
        Try
            ' Builds a 34-character fixed-width parameter block: the SSN goes at positions 4 to 12
            ' and "A" at position 13, with the rest as spaces. For example, SSN "12345" is padded
            ' to "000012345". The Mid$ statement never lengthens the string.
            strInfo = Space(34)
            Mid$(strInfo, 4, 9) = _CurrentEmployee.SSN.PadLeft(9, "0"c)
            Mid$(strInfo, 13, 1) = "A"
        Catch ex As Exception

        End Try

        ' Handlers are attached before the command is sent so that a fast reply is not missed.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementMasters
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _MySocket = EntryPoint._MySocketProxy
        _MySocket.TaskInfo = New TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")


        ' Command "03" with option "01" is the pair that ProcessGetRetirementMasters checks for
        ' when accepting a reply.
        Dim CmdInfo As TELTANORDataStructures.ServerCommandInfo = New TELTANORDataStructures.ServerCommandInfo(_MySocket.TaskInfo, "03", "01", "00", "N", strInfo)
        _IsProcessing = True
        With _MySocket
            .CommandInfo = CmdInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' Pumps window messages so the socket callbacks can run. Because DoEvents is used, clicks
        ' and other UI events can also be processed during the wait.
        While _IsProcessing
            Application.DoEvents()
        End While

        'ensure that no matter what - we are removed
        Try
            ' The timeout path may already have detached these handlers, and each removal is
            ' wrapped separately so one failure does not skip the other.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementMasters
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' Marks all parsed rows as unchanged before the table is bound.
        _dtMasterRecs.AcceptChanges()
        Return True
    End Function

    Private Sub ProcessGetRetirementMasters(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim rowIndex As Integer
        ' Replies for other commands are ignored and the flag stays set, so the waiting loop keeps
        ' waiting.
        If MH.strCmd = "03" And MH.strOption = "01" Then
            Dim TempRecs() As String = EntryPoint._SCB.Records
            Dim tmpKey As String = TempRecs(LBound(TempRecs))
            ' A missing first cached record means nothing came back. The flag is cleared and the
            ' table stays empty.
            If tmpKey Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If
            ' The cached records are split using the record size from the message header.
            Dim SortedRecs() As String = SplitRecords(TempRecs, CInt(MH.strRec_Size))
            Try
                Dim comp As New AppIDComparer
                ' If sorting fails, the records keep their received order.
                Array.Sort(SortedRecs, comp)
            Catch ex As Exception
                'error.. no biggie just display whatever was received...
            End Try
            Try
                ' Only status "03" produces rows. Statuses "04", "05" and any others add nothing
                ' but still clear the flag below.
                Select Case MH.strStatus
                    Case "03"
                        ' Each record is cut to the length the record type reports for the proxy's
                        ' server data type before it is parsed, so trailing bytes beyond one
                        ' record are dropped.
                        Dim iRecLen As Integer = D_RET_MASTER.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        Dim Rec As D_RET_MASTER
                        For rowIndex = 0 To UBound(SortedRecs)
                            Rec = New D_RET_MASTER
                            Rec = Rec.FromString(Mid(SortedRecs(rowIndex), 1, iRecLen), EntryPoint._MySocketProxy.ServerDataType)
                            With _dtMasterRecs
                                Dim dr2 As DataRow = .NewRow
                                ' The district value is stored as parsed, while the name fields
                                ' are trimmed of padding.
                                dr2("District") = Rec.DrmDiNo
                                dr2("LastName") = Rec.DrmLastName.Trim
                                dr2("FirstName") = Rec.DrmFirstName.Trim()
                                dr2("Inital") = Rec.DrmMidInit.Trim()

                                .Rows.Add(dr2)
                            End With

                        Next
                    Case "04"
                    Case "05"
                    Case Else
                End Select

            Catch ex As Exception

            End Try

            ' This is reached even if parsing throws partway, because the Catch above swallows the
            ' error. The waiting loop then resumes with whatever rows were added before the
            ' failure.
            _IsProcessing = False
        End If

    End Sub
    ''' <summary>
    ''' On timeout, both handlers are detached and the flag is cleared, so GetRetirementMasters
    ''' exits its loop with whatever rows exist (normally none). Any progress display is then
    ''' closed.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        'ensure that no matter what - we are removed
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementMasters
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsProcessing = False
        Try
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
        End Try
    End Sub
End Class
