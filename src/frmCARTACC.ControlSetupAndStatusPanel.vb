Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.RestClients
Imports TELTANORSystem.Databases.PERPAY
Partial Friend Class frmCARTACC
    Inherits System.Windows.Forms.Form

    Private Sub RetMasterDataRcvd()


        ' The handler is detached before processing, so a later NotifyGetRecordsDone will not run
        ' this again unless it is re-attached.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

        'Process Data
        _IsProcessing = True
        _IsSearching = False

        ' If the fetch throws, no retirement record is kept and processing ends here.
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try

        Dim strRetMastRec As String
        Dim objRetMaster As TELTANORSystem.Databases.RETSYS.D_RET_MASTER
        Dim i As Integer = 0

        ' The array is sized to the record count, so zero records give ReDim(-1), which is an
        ' empty array.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)

        For Each strRetMastRec In _RetMasterRecs
            objRetMaster = New TELTANORSystem.Databases.RETSYS.D_RET_MASTER("")

            ' FromString replaces the placeholder object, and each record is parsed using the
            ' server's data type.
            objRetMaster = objRetMaster.FromString(strRetMastRec, _MySocketProxy.ServerDataType)
            _RetMasters(i) = objRetMaster
            i = i + 1

        Next strRetMastRec

        _IsProcessing = False
    End Sub

    Private Function Description() As String

        ' With no link node, the built-in default description is used.
        If _MyLinkNode Is Nothing = True Then
            Return _DEFAULTDESC
        End If
        Description = Trim(_MyLinkNode.Description)

    End Function

    Private Sub GetMyRequiredFields()


        Dim ctlReq() As System.Windows.Forms.Control


        ctlReq = GetRequiredFields()

        ' The form must be registered before it can be highlighted or unhighlighted.
        RequiredFieldsHighlighter.RegisterForm(Me, ctlReq)

        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON = True Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    Private Sub ShowHideSSN()

        ' The caption's visibility is the state, and the button text is kept opposite to it.
        If lblSSNCaption.Visible = True Then
            lblSSNCaption.Visible = False
            Me.btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If

    End Sub

    ''' <summary>
    ''' Being Shared, this can only assign a Shared field, so _PinkON is one value for every open
    ''' instance of this form.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)

        _PinkON = pinkOn

    End Sub

    Private Sub GetUsersec()

        Dim strUserSection As String

        ' Only a security flag of exactly "W" grants edit rights; any other value leaves the form
        ' in view mode.
        _CanChange = (_MyLinkNode.SecurityFlag = "W")

        If _CanChange = True Then
            ' Editable users open in ADD_MODE because EnableDisableFields only turns on save and
            ' row buttons in that mode.
            Me.Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
        Else
            Me.Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE
        End If

        strUserSection = _SecuritySettings.Item("CARTSUB")


    End Sub

    Private Sub LoadDropDowns()

        'Ret system sets the cboRetSystem
        Dim _WarrantyLengthTable As DataTable
        Dim _WarrantyLengthRow As DataRow
        Dim sort_col As String
        Dim sort_dir As String
        Dim new_sort As String
        Dim ex As Exception

        Try
            'RETIREMENT SYSTEM DROPDOWN

            'create a datarow
            Dim _WorkRow As DataRow

            Dim sse As Exception

            'create a datatable
            _WarrantyLengthTable = New DataTable("WarrLengthDataSet")
            _WarrantyLengthTable.Clear()

            Try
                _WarrantyLengthTable.Columns.Add("No", Type.GetType("System.String"))
                _WarrantyLengthTable.Columns.Add("Display", Type.GetType("System.String"))
            Catch sse
            End Try

            'Add the first row.
            _WorkRow = _WarrantyLengthTable.NewRow
            ' The blank first row lets the combo show no selection. Under an ascending string
            ' sort, "" stays ahead of "00".
            _WorkRow.Item("No") = ""
            _WorkRow("Display") = ""

            _WarrantyLengthTable.Rows.Add(_WorkRow)

            'now load up the dropdowns
            Dim AccountUnit As TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM
            Dim AccountUnit_Arr() As TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM = Nothing
            Dim cnt As Integer = 0
            For Each AccountUnit In modGlobal._RetirementSystemDictionary.Values
                ReDim Preserve AccountUnit_Arr(cnt)
                AccountUnit_Arr(cnt) = AccountUnit
                cnt = cnt + 1
            Next
            'Now fill in the dropdowns
            If AccountUnit_Arr Is Nothing = False Then
                'Sort the array by code
                Array.Sort(AccountUnit_Arr, New DatabaseObjectsSorter.RetirementSystemSorterByCode)

                For Each AccountUnit In AccountUnit_Arr
                    _WorkRow = _WarrantyLengthTable.NewRow
                    ' Codes are zero-padded to two digits so the string sort on "No" matches
                    ' numeric order, for example "07" before "12". Codes of three or more digits
                    ' are left unpadded.
                    _WorkRow.Item("No") = AccountUnit.MrsCode.ToString.PadLeft(2, "0"c)
                    _WorkRow.Item("Display") = AccountUnit.MrsCode.ToString.PadLeft(2, "0"c) _
                        & " - " & AccountUnit.MrsName.Trim
                    _WarrantyLengthTable.Rows.Add(_WorkRow)
                Next
            End If


                sort_col = "No"
                sort_dir = " ASC"
                new_sort = String.Format("{0} {1}", sort_col, sort_dir)

                Try

                    ' The combo binds to the table through its DefaultView, so this sort controls
                    ' the list order.
                    _WarrantyLengthTable.DefaultView.Sort = new_sort
                Catch ex
                End Try


            'setup the cboRetSystem datasource
            With cboRetSystem
                .DataSource = _WarrantyLengthTable
                .DisplayMember = "Display"
                .ValueMember = "No"
            End With

        Catch ex

        End Try


        Dim AccNoTable As DataTable
        Dim AccNoRow As DataRow
        'account number dropdown
        Try

            Dim sse As Exception

            'create a datatable
            AccNoTable = New DataTable("WarrLengthDataSet")
            AccNoTable.Clear()

            Try
                AccNoTable.Columns.Add("No", Type.GetType("System.String"))
                AccNoTable.Columns.Add("Display", Type.GetType("System.String"))
            Catch sse
            End Try

            'Add the first row.
            AccNoRow = AccNoTable.NewRow
            AccNoRow.Item("No") = ""
            AccNoRow("Display") = ""

            AccNoTable.Rows.Add(AccNoRow)

            'now load up the dropdowns
            Dim PeriodID As Integer
            ' This gives 100 account numbers, "00" to "99", after the blank row.
            For PeriodID = 0 To 99

                AccNoRow = AccNoTable.NewRow
                AccNoRow.Item("No") = PeriodID.ToString.PadLeft(2, "0"c)
                AccNoRow.Item("Display") = PeriodID.ToString.PadLeft(2, "0"c)
                AccNoTable.Rows.Add(AccNoRow)
            Next

            'setup the cboRetAC datasource
            With cboRetAC
                .DataSource = AccNoTable
                .DisplayMember = "Display"
                .ValueMember = "No"
            End With

        Catch ex

        End Try

    End Sub

    Private Sub FormatMainGrid()
        With grdMain
            .AutoGenerateColumns = False
            If Debugger.IsAttached = False Then
                .AutoTabInReadOnlyCell = True
            End If
            .GridFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add("Line", "Line")
            .Columns.Item("Line").HeaderText = " "


            .Columns.Item("Line").Width = 25
            .Columns.Item("Line").ReadOnly = True
            .Columns.Item("Line").Visible = True
            .Columns.Item("Line").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Item("Line").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Line").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Item("Line").DataPropertyName = "Line"

            ' _DateCol is renamed by index 1, so it must be added right after "Line"; the same
            ' holds for _UnitsCol at index 2.
            .Columns.Add(_DateCol)
            .Columns.Item(1).Name = "Date"
            .Columns.Item(1).HeaderText = "Date"

            .Columns.Item("Date").Width = 90
            .Columns.Item("Date").ReadOnly = False
            .Columns.Item("Date").Visible = True
            .Columns.Item("Date").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Date").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Item("Date").DataPropertyName = "Date"

            .Columns.Add(_UnitsCol)
            .Columns.Item(2).Name = "Units"
            .Columns.Item(2).HeaderText = "Units"

            .Columns.Item("Units").Width = 120
            .Columns.Item("Units").ReadOnly = False
            .Columns.Item("Units").Visible = True
            .Columns.Item("Units").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("Units").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns.Item("Units").DataPropertyName = "Units"


        End With

        ' Saved layout is loaded after the columns exist so that widths and order apply to them,
        ' keyed by "frmCARTACCGrid".
        SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmCARTACCGrid")
    End Sub

    ''' <summary>
    ''' This returns a two-element array. Element 0 is the primary ID to show, and element 1 is
    ''' filled only for mask codes "1" and "2". If any step throws, the whole result is Nothing, so
    ''' callers must handle Nothing and an empty element 1.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(ByVal e As Employee.EMP_DATA) As String()
        Try

            Dim maskCode As String = _SecuritySettings("GUIEMPID")
            Dim result As String() = New String(1) {}

            ' GUIEMPID takes precedence, and EMPMASK is read only when GUIEMPID is blank.
            If Not String.IsNullOrEmpty(Trim(maskCode)) Then


                ' This is the new-fangled employee id
                ' masking code.

                If Mid(maskCode, 1, 10) = Space(10) Then
                    result(0) = FormatSSN(e.SSN)
                    Return result
                End If

                ' Here's what we're going to do.
                ' We're going to look at the 1-10th
                ' character of the mask code.  The
                ' code letters will be used to
                ' determine what part of the employee
                ' SSN or ExtRef will be used to construct
                ' the emp id to be shown to the user.
                ' The numbers will always be used.
                ' however numbers always show so
                ' I'll ignore those.
                Select Case maskCode(0)
                    Case "#"
                        ' Just use extrefno
                        If CType(e.ExtRef, Integer) Then
                            result(0) = e.ExtRef
                        Else
                            ' If they don't have an extref
                            ' just show 9 asterisks.
                            result(0) = FormatSSN(New String("*", 9))
                        End If
                    Case "*"
                        result(0) = FormatSSN(New String("*", 9))
                    Case "%"
                        ' Mid(SSN, 6, 4) assumes nine unformatted digits, so "123456789" becomes
                        ' "***-**-6789".
                        result(0) = "***-**-" & Mid(e.SSN, 6, 4)
                    Case "S"

                        ' Original Masking Code
                        ' They similar to the Security
                        ' in Genesis.  They specify exactly what
                        ' is displayable of the SSN.Here's how
                        ' we will do it.  The second thru tenth
                        ' position of the mask code we will treat
                        ' as a way of showing the user the
                        ' original SSN.  All positions represent
                        ' original.  Any position that is NOT
                        ' original, we will use the mask.
                        Dim mask As String = Mid(maskCode, 2, 9)

                        Dim result2 As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            If Mid(mask, i, 1) = "@" Then
                                result2.Append(e.SSN(i - 1))
                            Else
                                result2.Append(mask(i - 1))
                            End If
                        Next
                        result(0) = FormatSSN(result2.ToString)
                    Case "E"
                        ' "E" prefers the ExtRef and falls back to the masked SSN only when ExtRef
                        ' is zero.
                        If CType(e.ExtRef, Integer) Then
                            result(0) = e.ExtRef
                            Return result
                        End If

                        ' Original Masking Code
                        ' They similar to the Security
                        ' in Genesis.  They specify exactly what
                        ' is displayable of the SSN.Here's how
                        ' we will do it.  The second thru tenth
                        ' position of the mask code we will treat
                        ' as a way of showing the user the
                        ' original SSN.  All positions represent
                        ' original.  Any position that is NOT
                        ' original, we will use the mask.
                        Dim mask As String = Mid(maskCode, 2, 9)

                        Dim result2 As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            If Mid(mask, i, 1) = "@" Then
                                result2.Append(e.SSN(i - 1))
                            Else
                                result2.Append(mask(i - 1))
                            End If
                        Next
                        result(0) = FormatSSN(result2.ToString)
                    Case "1"
                        ' Original Masking Code
                        ' They similar to the Security
                        ' in Genesis.  They specify exactly what
                        ' is displayable of the SSN.Here's how
                        ' we will do it.  The second thru tenth
                        ' position of the mask code we will treat
                        ' as a way of showing the user the
                        ' original SSN.  All positions represent
                        ' original.  Any position that is NOT
                        ' original, we will use the mask.
                        Dim mask As String = Mid(maskCode, 2, 9)

                        Dim result2 As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            If Mid(mask, i, 1) = "@" Then
                                result2.Append(e.SSN(i - 1))
                            Else
                                result2.Append(mask(i - 1))
                            End If
                        Next
                        result(0) = FormatSSN(result2.ToString)
                        If CType(e.ExtRef, Integer) Then
                            result(1) = e.ExtRef
                        Else
                            result(1) = "No ExtRef"
                        End If
                    ' "2" is the reverse of "1": the ExtRef goes in element 0 and the masked SSN
                    ' in element 1.
                    Case "2"
                        If CType(e.ExtRef, Integer) Then
                            result(0) = e.ExtRef
                        Else
                            result(0) = "No ExtRef"
                        End If

                        ' Original Masking Code
                        ' They similar to the Security
                        ' in Genesis.  They specify exactly what
                        ' is displayable of the SSN.Here's how
                        ' we will do it.  The second thru tenth
                        ' position of the mask code we will treat
                        ' as a way of showing the user the
                        ' original SSN.  All positions represent
                        ' original.  Any position that is NOT
                        ' original, we will use the mask.
                        Dim mask As String = Mid(maskCode, 2, 9)

                        Dim result2 As New System.Text.StringBuilder
                        For i As Integer = 1 To mask.Length
                            If Mid(mask, i, 1) = "@" Then
                                result2.Append(e.SSN(i - 1))
                            Else
                                result2.Append(mask(i - 1))
                            End If
                        Next
                        result(1) = FormatSSN(result2.ToString)
                    ' An unrecognised code shows nine asterisks rather than any part of the SSN.
                    Case Else
                        result(0) = FormatSSN(New String("*", 9))
                End Select
            Else
                ' Try Older Method
                maskCode = _SecuritySettings.Item("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(maskCode)) Then
                    ' The older setting is matched as the whole string, so it must be exactly "#",
                    ' "*" or "%"; anything longer falls to full masking.
                    Select Case maskCode
                        Case "#"
                            ' Just use extrefno
                            If CType(e.ExtRef, Integer) Then
                                result(0) = e.ExtRef
                            Else
                                ' If they don't have an extref
                                ' just show 9 asterisks.
                                result(0) = FormatSSN(New String("*", 9))
                            End If
                        Case "*"
                            result(0) = FormatSSN(New String("*", 9))
                        Case "%"
                            result(0) = "***-**-" & Mid(e.SSN, 6, 4)
                        Case Else
                            result(0) = FormatSSN(New String("*", 9))
                    End Select
                Else
                    ' When both settings are blank, the full SSN is shown.
                    result(0) = FormatSSN(e.SSN)
                End If
            End If

            Return result
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub PrintForm()

        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupIcons()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)

        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFLOPPY_RETURN24", Nothing)

        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)

        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)

        SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", Nothing)

        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)

        Me.mnuDeleteRow.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        Me.mnuAddRow.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        Me.tsbDeleteRow.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        Me.tsbAddRow.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

    End Sub

    ''' <summary>
    ''' This produces "Last, First M". Without a middle initial, no trailing space is added.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String

        Dim outVal As New System.Text.StringBuilder

        outVal.Append(Trim(emp.LastName))
        outVal.Append(",")
        outVal.Append(Space(1))
        outVal.Append(Trim(emp.FirstName))

        If Trim(emp.MiddleInitial) <> "" Then
            outVal.Append(Space(1))
            outVal.Append(Trim(emp.MiddleInitial))
        End If

        Return outVal.ToString

    End Function

    Private Sub EnableDisableFields()

        ' View mode only disables controls. Modes other than VIEW and ADD leave the buttons as
        ' they were.
        If Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE Then
            'to show the menus that are allowed in view mode
            ' and hide the ones that can only be seen in edit mode

            tsbSave.Enabled = False
            tsbSaveClose.Enabled = False
            tsmSave.Enabled = False
            tsmSaveClose.Enabled = False
            mnuAddRow.Enabled = False
            tsbAddRow.Enabled = False
            mnuDeleteRow.Enabled = False
            tsbDeleteRow.Enabled = False
        End If

        If Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE Then
            'enable to save button when dirty.

            If Me.IsDirty = True Then
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
            Else
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False

            End If

            ' Without an MrlDiNo there is no limit record to attach rows to, so both add and
            ' delete are off.
            If IsNothing(_MRCALimitRec.MrlDiNo) = True Then
                mnuDeleteRow.Enabled = False
                tsbDeleteRow.Enabled = False
                mnuAddRow.Enabled = False
                tsbAddRow.Enabled = False
            Else
                If grdMain.RowCount = 0 Then
                    mnuDeleteRow.Enabled = False
                    tsbDeleteRow.Enabled = False
                Else

                    mnuDeleteRow.Enabled = True
                    tsbDeleteRow.Enabled = True


                End If

                ' Adding stops once the grid holds more than 95 rows.
                If grdMain.RowCount > 95 Then
                    mnuAddRow.Enabled = False
                    tsbAddRow.Enabled = False
                Else
                    mnuAddRow.Enabled = True
                    tsbAddRow.Enabled = True
                End If

            End If


        End If

        ' This is evaluated in every mode, after the mode-specific switches.
        btnSSN.Enabled = EnableSSNBtn()
    End Sub

#Region " Status Panel Click Events "

    Private Sub AddMessagePanelHandlers()
        Try

            AddHandler _SSManager.MessagePanel.Click, AddressOf MessagePanel_Click
            AddHandler _SSManager.MessagePanel.MouseUp, AddressOf MessagePanel_MouseUp
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MessagePanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim msg As String

            msg = _SSManager.getStatusMessage()

            If msg = "" Then Exit Sub

            ' Each period followed by two spaces becomes a line break and the period is dropped,
            ' so "Saved.  Done" shows as two lines.
            Dim txt As String = Replace(msg, ".  ", vbCrLf)

            MessageBox.Show(txt, "Status Message (Press Ctrl+C to Copy)", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub MessagePanel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenuStrip_MessagePanel.Show(_SSManager.UpperStatusStrip, e.Location)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clear and Copy are disabled when there is no manager or no message; the click handlers check
    ''' again.
    ''' </summary>
    Private Sub ContextMenuStrip_MessagePanel_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_MessagePanel.Opening
        Try
            If _SSManager Is Nothing = True Then
                cmsMessagePanel_Clear.Enabled = False
                cmsMessagePanel_Copy.Enabled = False
                Exit Sub
            End If

            If _SSManager.getStatusMessage() = "" Then
                cmsMessagePanel_Clear.Enabled = False
                cmsMessagePanel_Copy.Enabled = False
            Else
                cmsMessagePanel_Clear.Enabled = True
                cmsMessagePanel_Copy.Enabled = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmsMessagePanel_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsMessagePanel_Clear.Click
        Try
            If _SSManager Is Nothing = True Then Exit Sub

            _SSManager.clearStatusMessage()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmsMessagePanel_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsMessagePanel_Copy.Click
        Try
            If _SSManager Is Nothing = True Then Exit Sub

            Dim Msg As String = _SSManager.getStatusMessage()

            ' Clipboard.SetText rejects an empty string, so nothing is placed on the clipboard in
            ' that case.
            If Msg = "" Then Exit Sub

            ' Clearing first leaves only the new text on the clipboard, with no leftover formats.
            My.Computer.Clipboard.Clear()

            My.Computer.Clipboard.SetText(Msg)
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
