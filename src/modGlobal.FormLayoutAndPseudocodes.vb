' Helpers shared by the forms: filling a period combo, masking part of a string, committing
' pending row edits, and keeping form location and size and grid column widths. Location and size
' travel as a "left,top,width,height" string and column widths as an Integer array; both are
' stored as comma-separated settings under "GENERAL". A typical round trip is ApplySetting… to
' read the stored text, SetupColumnsLocSize or SetupFormLocSize to apply it,
' SaveColumnWidthsLocSize or SaveFormLocSize to capture it again, and SaveSetting… to queue the
' update. The pseudocode methods share the module fields _RCAPseudocodeDic and _dtPseudocodes, and
' GetPseudocodesForCurrentRetsys fills the dictionary on first use.
Imports System.Text
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Module modGlobal

#Region " Form Populations & Utilities "

    ''' <summary>
    ''' Appends 99 fixed entries and does not clear the combo first: the twelve months 01–12, then
    ''' six "Supp" entries for each month, then fifteen "Other Supp" entries. The leading codes are
    ''' listed by month and are not in numeric order, so the position of an entry does not match its
    ''' code. If an exception occurs, the entries already added stay, and the error is swallowed.
    ''' </summary>
    Public Sub LoadSTRSMonthAndIDCombo(theCTL As TELTANORComboBox)
        Try
            theCTL.AddItem("01 - July")
            theCTL.AddItem("02 - August")
            theCTL.AddItem("03 - September")
            theCTL.AddItem("04 - October")
            theCTL.AddItem("05 - November")
            theCTL.AddItem("06 - December")
            theCTL.AddItem("07 - January")
            theCTL.AddItem("08 - February")
            theCTL.AddItem("09 - March")
            theCTL.AddItem("10 - April")
            theCTL.AddItem("11 - May")
            theCTL.AddItem("12 - June")
            theCTL.AddItem("21 - July Supp #1")
            theCTL.AddItem("41 - July Supp #2")
            theCTL.AddItem("61 - July Supp #3")
            theCTL.AddItem("81 - July Supp #4")
            theCTL.AddItem("33 - July Supp #5")
            theCTL.AddItem("34 - July Supp #6")
            theCTL.AddItem("22 - August Supp #1")
            theCTL.AddItem("42 - August Supp #2")
            theCTL.AddItem("62 - August Supp #3")
            theCTL.AddItem("82 - August Supp #4")
            theCTL.AddItem("35 - August Supp #5")
            theCTL.AddItem("36 - August Supp #6")
            theCTL.AddItem("23 - September Supp #1")
            theCTL.AddItem("43 - September Supp #2")
            theCTL.AddItem("63 - September Supp #3")
            theCTL.AddItem("83 - September Supp #4")
            theCTL.AddItem("37 - September Supp #5")
            theCTL.AddItem("38 - September Supp #6")
            theCTL.AddItem("24 - October Supp #1")
            theCTL.AddItem("44 - October Supp #2")
            theCTL.AddItem("64 - October Supp #3")
            theCTL.AddItem("84 - October Supp #4")
            theCTL.AddItem("39 - October Supp #5")
            theCTL.AddItem("40 - October Supp #6")
            theCTL.AddItem("25 - November Supp #1")
            theCTL.AddItem("45 - November Supp #2")
            theCTL.AddItem("65 - November Supp #3")
            theCTL.AddItem("85 - November Supp #4")
            theCTL.AddItem("53 - November Supp #5")
            theCTL.AddItem("54 - November Supp #6")
            theCTL.AddItem("26 - December Supp #1")
            theCTL.AddItem("46 - December Supp #2")
            theCTL.AddItem("66 - December Supp #3")
            theCTL.AddItem("86 - December Supp #4")
            theCTL.AddItem("55 - December Supp #5")
            theCTL.AddItem("56 - December Supp #6")
            theCTL.AddItem("27 - January Supp #1")
            theCTL.AddItem("47 - January Supp #2")
            theCTL.AddItem("67 - January Supp #3")
            theCTL.AddItem("87 - January Supp #4")
            theCTL.AddItem("57 - January Supp #5")
            theCTL.AddItem("58 - January Supp #6")
            theCTL.AddItem("28 - February Supp #1")
            theCTL.AddItem("48 - February Supp #2")
            theCTL.AddItem("68 - February Supp #3")
            theCTL.AddItem("88 - February Supp #4")
            theCTL.AddItem("59 - February Supp #5")
            theCTL.AddItem("60 - February Supp #6")
            theCTL.AddItem("29 - March Supp #1")
            theCTL.AddItem("49 - March Supp #2")
            theCTL.AddItem("69 - March Supp #3")
            theCTL.AddItem("89 - March Supp #4")
            theCTL.AddItem("73 - March Supp #5")
            theCTL.AddItem("74 - March Supp #6")
            theCTL.AddItem("30 - April Supp #1")
            theCTL.AddItem("50 - April Supp #2")
            theCTL.AddItem("70 - April Supp #3")
            theCTL.AddItem("90 - April Supp #4")
            theCTL.AddItem("75 - April Supp #5")
            theCTL.AddItem("76 - April Supp #6")
            theCTL.AddItem("31 - May Supp #1")
            theCTL.AddItem("51 - May Supp #2")
            theCTL.AddItem("71 - May Supp #3")
            theCTL.AddItem("91 - May Supp #4")
            theCTL.AddItem("77 - May Supp #5")
            theCTL.AddItem("78 - May Supp #6")
            theCTL.AddItem("32 - June Supp #1")
            theCTL.AddItem("52 - June Supp #2")
            theCTL.AddItem("72 - June Supp #3")
            theCTL.AddItem("92 - June Supp #4")
            theCTL.AddItem("79 - June Supp #5")
            theCTL.AddItem("80 - June Supp #6")
            theCTL.AddItem("13 - Other Supp #1")
            theCTL.AddItem("14 - Other Supp #2")
            theCTL.AddItem("15 - Other Supp #3")
            theCTL.AddItem("16 - Other Supp #4")
            theCTL.AddItem("17 - Other Supp #5")
            theCTL.AddItem("18 - Other Supp #6")
            theCTL.AddItem("19 - Other Supp #7")
            theCTL.AddItem("20 - Other Supp #8")
            theCTL.AddItem("93 - Other Supp #9")
            theCTL.AddItem("94 - Other Supp #10")
            theCTL.AddItem("95 - Other Supp #11")
            theCTL.AddItem("96 - Other Supp #12")
            theCTL.AddItem("97 - Other Supp #13")
            theCTL.AddItem("98 - Other Supp #14")
            theCTL.AddItem("99 - Other Supp #15")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites mskLength characters with mskChar, starting at the left end or, when leftToRight
    ''' is False, at the right end. For example, "123456789" with "*" and length 4 gives "****56789"
    ''' left to right and "12345****" right to left. A negative mskLength makes the fill loop run
    ''' zero times, so the string comes back unchanged.
    ''' </summary>
    Public Function GetMaskedExpression(exp As String, mskChar As String, mskLength As Integer, leftToRight As Boolean) As String
        ' if the exp is nothing or empty then returns the exp as passed
        If String.IsNullOrEmpty(exp) Then
            Return exp
        End If

        ' if the mskLength is equal to zero, then returns the exp as passed
        If mskLength = 0 Then
            Return exp
        End If

        ' if mskChar is null or empty then pads 1 character size space
        If String.IsNullOrEmpty(mskChar) Then
            ' An empty mask character falls back to a single space, so the fill always has a
            ' character to write.
            mskChar = Space(1)
        End If

        ' trucates the mskChar if its length is greater the 1
        If mskChar.Length > 1 Then
            mskChar = mskChar.Substring(0, 1)
        End If

        ' validates the mskLength with exp length
        If mskLength > exp.Length Then
            ' Clamping keeps the fill loop inside the array, so a length longer than the text
            ' masks the whole string rather than throwing.
            mskLength = exp.Length
        End If

        ' converts the expression into char array
        Dim arExp As Char() = exp.ToCharArray()

        ' if the array is nothing then just returns the value of the exp
        If arExp Is Nothing Then
            Return exp
        End If

        ' reverses the array if the fill direction is right to left
        If Not leftToRight Then
            ' Reversing before the fill and again after it lets the one loop below mask from the
            ' right end without separate index arithmetic.
            Array.Reverse(arExp)
        End If

        ' fills the array elements of the arExp from zero to the mskLength with mskChar
        For i = 0 To mskLength - 1
            arExp(i) = mskChar
        Next

        ' re-reverses the array if the fill direction is right to left
        If Not leftToRight Then
            Array.Reverse(arExp)
        End If

        Return New String(arExp)
    End Function

    ''' <summary>
    ''' A row that is still being edited has a Proposed version, and its values are not yet current.
    ''' EndEdit moves them into the Current version, so the row state and GetChanges reflect the
    ''' edit before the data is saved. Any exception is swallowed, which also skips the rows not yet
    ''' visited.
    ''' </summary>
    Friend Sub DataSetForceChangedRowsToUpdate(ds As DataSet)
        Try
            If ds IsNot Nothing Then
                For I = 0 To ds.Tables.Count - 1
                    For j = 0 To ds.Tables(I).Rows.Count - 1
                        If ds.Tables(I).Rows(j).HasVersion(DataRowVersion.Proposed) Then
                            ds.Tables(I).Rows(j).EndEdit()
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the single-table form of DataSetForceChangedRowsToUpdate, with the same EndEdit rule
    ''' and the same swallowed errors.
    ''' </summary>
    Friend Sub DataTableForceChangedRowsToUpdate(dt As DataTable)
        Try
            If dt IsNot Nothing Then
                For I = 0 To dt.Rows.Count - 1
                    If dt.Rows(I).HasVersion(DataRowVersion.Proposed) Then
                        dt.Rows(I).EndEdit()
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the width and height from a "left,top,width,height" string and replaces left and top
    ''' so the form sits in the middle of the primary screen's working area. For example, with a
    ''' 1920×1040 area, "10,20,800,600" becomes "560,220,800,600". Integer division truncates, and a
    ''' size larger than the area gives a negative position. If CInt throws, the catch leaves the
    ''' point at 0,0, but the width and height text is still returned.
    ''' </summary>
    Friend Function CenterLocSize(ByVal locsize As String) As String
        Dim p As New Point
        Dim arTmp As String() = New String(3) {}
        Try
            'if no locsize, default to 500 x 500
            If locsize Is Nothing OrElse locsize = "" Then locsize = "0,0,500,500"
            ' Any string that is missing, does not have four parts, or has a non-numeric width or
            ' height is replaced with the 500×500 default before any arithmetic runs.
            arTmp = Split(locsize, ",")
            'make sure the array has exactly 4 entries, otherwise default to 500x500
            If arTmp.Length <> 4 Then
                locsize = "0,0,500,500"
                arTmp = Split(locsize, ",")
            End If
            'make sure both the width and height are numeric
            If Not IsNumeric(arTmp(2)) OrElse Not IsNumeric(arTmp(3)) Then
                locsize = "0,0,500,500"
                arTmp = Split(locsize, ",")
            End If
            p.X = (Screen.PrimaryScreen.WorkingArea.Width - CInt(arTmp(2))) \ 2
            p.Y = (Screen.PrimaryScreen.WorkingArea.Height - CInt(arTmp(3))) \ 2
        Catch ex As Exception
        End Try
        Return p.X.ToString & "," & p.Y.ToString & "," & arTmp(2) & "," & arTmp(3)
    End Function

    ''' <summary>
    ''' Applies saved widths to one or two grids and then places and sizes the form. A width array
    ''' is used only when it has more than one entry. This means the single-element array that
    ''' ApplySettingFormColumnWidths builds from an empty setting is ignored. Entries of zero or
    ''' less are skipped, and entries beyond the grid's column count are ignored.
    ''' </summary>
    Friend Sub SetupColumnsLocSize(ByRef frm As Form, ByRef qg As TELTANORGridNET, ColWidths() As Integer, LocSize As String, Optional ByRef qg2 As TELTANORGridNET = Nothing, Optional ColWidths2() As Integer = Nothing)
        Try
            Dim iCol As Integer
            If ColWidths IsNot Nothing AndAlso ColWidths.Length > 1 Then
                With qg
                    For iCol = 0 To ColWidths.Length - 1
                        If .Columns IsNot Nothing AndAlso .Columns.Count > iCol AndAlso ColWidths(iCol) > 0 Then .Columns(iCol).Width = ColWidths(iCol)
                    Next
                End With
            End If
            If qg2 IsNot Nothing AndAlso ColWidths2 IsNot Nothing AndAlso ColWidths2.Length > 1 Then
                With qg2
                    For iCol = 0 To ColWidths2.Length - 1
                        If .Columns IsNot Nothing AndAlso .Columns.Count > iCol AndAlso ColWidths2(iCol) > 0 Then .Columns(iCol).Width = ColWidths2(iCol)
                    Next
                End With
            End If
            ' LocOnly is False, so the saved width and height are applied along with the position.
            ' An empty string passes this check but then makes SetupFormLocSize return without
            ' changes.
            If LocSize IsNot Nothing Then SetupFormLocSize(frm, LocSize, False)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Parses the four parts, picks one screen's working area, and clamps the rectangle into it
    ''' before applying it to the form. Parts that fail TryParse become 0. For example, with a
    ''' 0,0,1920,1040 area, the values 1500,-10,800,1200 become location 1120,0 and size 800×1040.
    ''' When LocOnly is True, only the location is set.
    ''' </summary>
    Friend Sub SetupFormLocSize(ByRef frm As Form, LocSize As String, LocOnly As Boolean)
        Try
            'exit if no locsize
            If LocSize Is Nothing OrElse LocSize = "" Then Exit Sub
            Dim arTmp = Split(LocSize, ",")
            'exit if not exactly 4 entries
            If arTmp.Length <> 4 Then Exit Sub
            Dim l As Integer
            Integer.TryParse(arTmp(0), l)
            Dim t As Integer
            Integer.TryParse(arTmp(1), t)
            Dim w As Integer
            Integer.TryParse(arTmp(2), w)
            Dim h As Integer
            Integer.TryParse(arTmp(3), h)

            'screenbounds is the one screen area we want to be placed on
            Dim screenbounds = New Rectangle(My.Computer.Screen.WorkingArea.Left, My.Computer.Screen.WorkingArea.Top, My.Computer.Screen.WorkingArea.Size.Width, My.Computer.Screen.WorkingArea.Size.Height)
            'condition only if there is a second screen -- otherwise screenbounds default to screen 1
            If Screen.AllScreens.Length > 1 Then
                'now is the form located within or at least on the borders of screen 2
                If l >= Screen.AllScreens(1).WorkingArea.Left Then
                    'then set screenbounds to be screen 2
                    screenbounds = New Rectangle(Screen.AllScreens(1).WorkingArea.Left, Screen.AllScreens(1).WorkingArea.Top, Screen.AllScreens(1).WorkingArea.Size.Width,
                        Screen.AllScreens(1).WorkingArea.Size.Height)
                End If
            End If

            'adjust left if needed to fit on screen
            If l < screenbounds.Left Then l = screenbounds.Left
            'if too wide for screen, just fill screen horizonatally
            If w > screenbounds.Width Then w = screenbounds.Width
            'now see if the right edge is offscreen on the right
            If l + w > screenbounds.Left + screenbounds.Width Then l = screenbounds.Left + screenbounds.Width - w
            'adjust top if needed to fit on screen
            If t < screenbounds.Top Then t = screenbounds.Top
            'if too high for screen, just fill screen vertically
            If h > screenbounds.Height Then h = screenbounds.Height
            ' The size is capped before the far edge is checked, so moving the top or left edge
            ' back always brings the whole form within the bounds.
            If t + h > screenbounds.Top + screenbounds.Height Then t = screenbounds.Top + screenbounds.Height - h
            frm.Location = New Point(l, t)
            If Not LocOnly Then frm.Size = New Size(w, h)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Captures the form rectangle and each grid's current widths into the ByRef variables the
    ''' caller keeps for saving. Each capture has its own Try block, so a failure in one still lets
    ''' the others run. Each width array is replaced by a new array sized to that grid's columns.
    ''' </summary>
    Friend Sub SaveColumnWidthsLocSize(ByRef frm As Form, ByRef qg As TELTANORGridNET, ByRef ColWidths() As Integer, ByRef LocSize As String, Optional ByRef qg2 As TELTANORGridNET = Nothing, Optional ByRef ColWidths2() As Integer = Nothing)
        Try
            If frm IsNot Nothing Then
                LocSize = frm.Left.ToString & "," & frm.Top.ToString & "," & frm.Width.ToString & "," & frm.Height.ToString
            End If
        Catch ex As Exception
        End Try
        Try
            If qg IsNot Nothing Then
                Dim iCols = qg.GetColumnWidths
                ' ReDim without Preserve discards the caller's previous array. The new length
                ' follows the grid, not the earlier saved widths.
                ReDim ColWidths(iCols.Length - 1)
                iCols.CopyTo(ColWidths, 0)
            End If
        Catch ex As Exception
        End Try
        Try
            If qg2 IsNot Nothing Then
                Dim iCols = qg2.GetColumnWidths
                ReDim ColWidths2(iCols.Length - 1)
                iCols.CopyTo(ColWidths2, 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Produces the same "left,top,width,height" format that SetupFormLocSize parses. LocSize is
    ''' left unchanged when frm is Nothing or an error occurs.
    ''' </summary>
    Friend Sub SaveFormLocSize(ByRef frm As Form, ByRef LocSize As String)
        Try
            If frm IsNot Nothing Then
                LocSize = frm.Left.ToString & "," & frm.Top.ToString & "," & frm.Width.ToString & "," & frm.Height.ToString
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds ColWidths from the comma-separated setting, with one slot per part. Non-numeric
    ''' parts stay 0, so "80,abc,120" gives {80,0,120}, and SetupColumnsLocSize then skips the 0. A
    ''' missing setting reads as "", which splits into one empty part and gives the single-element
    ''' {0}.
    ''' </summary>
    Friend Sub ApplySettingFormColumnWidths(ByRef ColWidths() As Integer, ColumnSettingName As String)
        Try
            Dim arTmp = Split(TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingValue("GENERAL", ColumnSettingName, ""), ",")
            ReDim ColWidths(arTmp.Length - 1)
            For i = 0 To arTmp.Length - 1
                If IsNumeric(arTmp(i)) Then ColWidths(i) = CInt(arTmp(i))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ApplySettingFormLocSize(ByRef LocSize As String, LocSizeSettingName As String, Optional sDefault As String = "")
        Try
            ' Setting errors are swallowed, and LocSize then keeps whatever value the caller
            ' passed in.
            LocSize = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SettingValue("GENERAL", LocSizeSettingName, sDefault)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Joins the widths with commas, for example {80,0,120} gives "80,0,120", and queues them
    ''' through AddSettingsUpdate. The function returns that call's result. When ColWidths is
    ''' Nothing, no call is made and the result is 0. An empty array queues an empty string.
    ''' </summary>
    Friend Function SaveSettingFormColumnWidths(ByRef ColWidths() As Integer, ColumnSettingName As String) As Integer
        Dim i As Integer
        If ColWidths IsNot Nothing Then
            ' Four characters per width is only the starting capacity; the builder grows as
            ' needed.
            Dim sb As New StringBuilder(ColWidths.Length * 4)
            For i = 0 To ColWidths.Length - 1
                sb.Append(ColWidths(i).ToString & ",")
            Next
            ' The trailing comma added by the loop is trimmed so the saved text splits back into
            ' exactly one part per width.
            Dim sTmp = sb.ToString.TrimEnd(","c)
            i = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate("GENERAL", ColumnSettingName, sTmp, ColumnSettingName, False)
        End If
        Return i
    End Function

    ''' <summary>
    ''' Queues the location string unchanged. It returns AddSettingsUpdate's result, or 0 when
    ''' LocSize is Nothing.
    ''' </summary>
    Friend Function SaveSettingFormLocSize(ByRef LocSize As String, LocSizeSettingName As String) As Integer
        Dim i As Integer
        If LocSize IsNot Nothing Then
            i = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.AddSettingsUpdate("GENERAL", LocSizeSettingName, LocSize, LocSizeSettingName, False)
        End If
        Return i
    End Function

#End Region

#Region "Pseudocode Population"
    ''' <summary>
    ''' Rebuilds _dtPseudocodes each time as a Value/Description table, with an empty first row
    ''' followed by one row per matching dictionary entry, in the dictionary's sorted key order.
    ''' When Refresh is True, the dictionary is reloaded from the server first. When Refresh is
    ''' False, the existing dictionary is reused; if it is Nothing, the error is swallowed and the
    ''' table keeps only the empty row.
    ''' </summary>
    Friend Sub PopulatePseudocodes(Refresh As Boolean, Optional RetSystem As String = "")
        Try
            _dtPseudocodes = New DataTable()
            Dim dcValue As DataColumn = New DataColumn()
            dcValue.ColumnName = "Value"
            dcValue.DataType = Type.GetType("System.String")
            Dim dcDesc As DataColumn = New DataColumn()
            dcDesc.ColumnName = "Description"
            dcDesc.DataType = Type.GetType("System.String")
            _dtPseudocodes.Columns.Add(dcValue)
            _dtPseudocodes.Columns.Add(dcDesc)
            ' This empty row is added before any data, so the table has an empty first entry even
            ' when nothing else loads.
            Dim drNewPseudocode As DataRow = _dtPseudocodes.NewRow()
            drNewPseudocode.Item("Value") = ""
            drNewPseudocode.Item("Description") = ""
            _dtPseudocodes.Rows.Add(drNewPseudocode)
            Dim sHold As String = ""
            If Refresh Then
                Dim rcapc() As RETSYS.M_RCA_PSEUDOCODE
                rcapc = GlobalServerCalls.GetM_RCA_PSEUDOCODEs(EntryPoint._MySocketProxy, New GlobalServerCalls.M_RCA_PSEUDOCODESearchParms)

                ' The dictionary is replaced before the result is checked, so an empty server
                ' result leaves it empty. The Exit Sub that follows also skips AcceptChanges on
                ' the table.
                _RCAPseudocodeDic = New SortedDictionary(Of String, RETSYS.M_RCA_PSEUDOCODE)
                If rcapc Is Nothing OrElse rcapc.Length = 0 OrElse rcapc(0).MrpSeqNo Is Nothing Then Exit Sub
                Try
                    Dim rpcRETSYS As RETSYS.M_RCA_PSEUDOCODE
                    For Each rpcRETSYS In rcapc
                        ' Keys are the trimmed code in its six-character GetFixedLengthString
                        ' form. A duplicate key makes Add throw, and the inner catch then stops
                        ' loading the remaining records.
                        sHold = CoreRoutines.GetFixedLengthString(Trim(rpcRETSYS.MrpPseudoCode), 6, " "c, True)
                        _RCAPseudocodeDic.Add(sHold, rpcRETSYS)
                    Next
                Catch ex As Exception
                End Try
            End If
            Dim rpseudo As KeyValuePair(Of String, RETSYS.M_RCA_PSEUDOCODE)
            Dim rcapcrec As RETSYS.M_RCA_PSEUDOCODE
            Dim bShould As Boolean
            For Each rpseudo In _RCAPseudocodeDic
                rcapcrec = rpseudo.Value
                sHold = CoreRoutines.GetFixedLengthString(Trim(rcapcrec.MrpPseudoCode), 6, " "c, True)
                bShould = False
                ' A blank RetSystem keeps every record. Otherwise, a record is kept only if one of
                ' its first five MrpRs entries equals RetSystem exactly as passed, with no
                ' padding.
                If RetSystem <> "" Then
                    Dim i As Integer
                    For i = 0 To 4
                        If rcapcrec.MrpRs(i) = RetSystem Then
                            bShould = True
                            Exit For
                        End If
                    Next
                Else
                    bShould = True
                End If
                If bShould Then
                    drNewPseudocode = _dtPseudocodes.NewRow()
                    ' Value keeps the raw MrpPseudoCode, while Description starts with the
                    ' six-character form followed by the AC-PC-CC parts.
                    drNewPseudocode.Item("Value") = rcapcrec.MrpPseudoCode
                    drNewPseudocode.Item("Description") = sHold & " - " & rcapcrec.MrpAc & "-" & rcapcrec.MrpPc & "-" & rcapcrec.MrpCc
                    _dtPseudocodes.Rows.Add(drNewPseudocode)
                End If
            Next
            ' AcceptChanges marks the rebuilt rows as unchanged, so they do not show up as pending
            ' additions.
            _dtPseudocodes.AcceptChanges()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing for a blank Retsys. Otherwise, it builds a new table with one row for each
    ''' dictionary record whose MrpRs contains the Retsys in its two-character GetFixedLengthString
    ''' form, padded with "0". The SeqNo column is created but never filled.
    ''' </summary>
    Friend Function GetPseudocodesForCurrentRetsys(Retsys As String) As DataTable
        Try
            If Trim(Retsys) = "" Then
                Return Nothing
            End If
        Catch ex As Exception
        End Try
        Dim dr As DataRow = Nothing
        Dim dt As New DataTable("PseudocodesForCurrentRetsys")
        dt.Columns.Add("Retsys", Type.GetType("System.String"))
        dt.Columns.Add("Pseudocode", Type.GetType("System.String"))
        dt.Columns.Add("SeqNo", Type.GetType("System.String"))
        dt.Columns.Add("ACPCCC", Type.GetType("System.String"))
        dt.Columns.Add("Description", Type.GetType("System.String"))
        dt.Columns.Add("ListType", Type.GetType("System.String"))
        dt.Columns.Add("PayType1", Type.GetType("System.String"))
        dt.Columns.Add("PayType2", Type.GetType("System.String"))
        dt.Columns.Add("PayType3", Type.GetType("System.String"))
        dt.Columns.Add("PayType4", Type.GetType("System.String"))
        dt.Columns.Add("PayType5", Type.GetType("System.String"))
        dt.Columns.Add("PayType6", Type.GetType("System.String"))
        dt.Columns.Add("PayType7", Type.GetType("System.String"))
        dt.Columns.Add("PayType8", Type.GetType("System.String"))
        dt.Columns.Add("PayType9", Type.GetType("System.String"))
        dt.Columns.Add("PayType10", Type.GetType("System.String"))
        dt.Columns.Add("PayType11", Type.GetType("System.String"))
        dt.Columns.Add("PayType12", Type.GetType("System.String"))
        dt.Columns.Add("PayType13", Type.GetType("System.String"))
        dt.Columns.Add("PayType14", Type.GetType("System.String"))
        dt.Columns.Add("PayType15", Type.GetType("System.String"))
        dt.Columns.Add("PayType16", Type.GetType("System.String"))
        dt.Columns.Add("PayType17", Type.GetType("System.String"))
        dt.Columns.Add("PayType18", Type.GetType("System.String"))
        dt.Columns.Add("PayType19", Type.GetType("System.String"))
        dt.Columns.Add("PayType20", Type.GetType("System.String"))

        ' Pseudocode is the primary key, so dt.Rows.Contains can look rows up by code and a second
        ' Add of the same key throws.
        dt.Columns("Pseudocode").Unique = True
        Dim pk(0) As DataColumn
        pk(0) = dt.Columns("Pseudocode")
        dt.PrimaryKey = pk

        Try
            Dim sHold As String = CoreRoutines.GetFixedLengthString(Trim(Retsys), 2, "0"c, False)
            If _RCAPseudocodeDic Is Nothing Then
                ' The dictionary loads lazily on first use. This call also rebuilds the module's
                ' _dtPseudocodes table as a side effect.
                PopulatePseudocodes(True)
            End If
            If _RCAPseudocodeDic IsNot Nothing Then
                Dim rcapc As SortedDictionary(Of String, RETSYS.M_RCA_PSEUDOCODE).Enumerator
                rcapc = _RCAPseudocodeDic.GetEnumerator
                Dim pcSHold As String = ""
                While rcapc.MoveNext
                    If rcapc.Current.Value.MrpRs IsNot Nothing Then
                        Dim i As Integer
                        ' Unlike PopulatePseudocodes, this loop checks every MrpRs entry, not only
                        ' the first five. A record can match more than once, but the Contains
                        ' check and the per-row catch keep one row per key.
                        For i = 0 To rcapc.Current.Value.MrpRs.Length - 1
                            If rcapc.Current.Value.MrpRs(i) = sHold Then
                                pcSHold = rcapc.Current.Value.MrpPseudoCode
                                If Not dt.Rows.Contains(pcSHold) Then
                                    Try
                                        dr = dt.NewRow
                                        dr("Retsys") = sHold
                                        dr("Pseudocode") = CoreRoutines.GetFixedLengthString(Trim(rcapc.Current.Value.MrpPseudoCode), 6, " "c, True)
                                        dr("ACPCCC") = rcapc.Current.Value.MrpAc & "-" & rcapc.Current.Value.MrpPc & "-" & rcapc.Current.Value.MrpCc
                                        dr("Description") = dr("PseudoCode").ToString & " - " & dr("ACPCCC").ToString
                                        dr("ListType") = rcapc.Current.Value.MrpListType
                                        ' Twenty pay-type entries are read by index. A record with
                                        ' fewer entries throws here, and the catch skips only that
                                        ' record.
                                        dr("PayType1") = rcapc.Current.Value.MrpPayType(0)
                                        dr("PayType2") = rcapc.Current.Value.MrpPayType(1)
                                        dr("PayType3") = rcapc.Current.Value.MrpPayType(2)
                                        dr("PayType4") = rcapc.Current.Value.MrpPayType(3)
                                        dr("PayType5") = rcapc.Current.Value.MrpPayType(4)
                                        dr("PayType6") = rcapc.Current.Value.MrpPayType(5)
                                        dr("PayType7") = rcapc.Current.Value.MrpPayType(6)
                                        dr("PayType8") = rcapc.Current.Value.MrpPayType(7)
                                        dr("PayType9") = rcapc.Current.Value.MrpPayType(8)
                                        dr("PayType10") = rcapc.Current.Value.MrpPayType(9)
                                        dr("PayType11") = rcapc.Current.Value.MrpPayType(10)
                                        dr("PayType12") = rcapc.Current.Value.MrpPayType(11)
                                        dr("PayType13") = rcapc.Current.Value.MrpPayType(12)
                                        dr("PayType14") = rcapc.Current.Value.MrpPayType(13)
                                        dr("PayType15") = rcapc.Current.Value.MrpPayType(14)
                                        dr("PayType16") = rcapc.Current.Value.MrpPayType(15)
                                        dr("PayType17") = rcapc.Current.Value.MrpPayType(16)
                                        dr("PayType18") = rcapc.Current.Value.MrpPayType(17)
                                        dr("PayType19") = rcapc.Current.Value.MrpPayType(18)
                                        dr("PayType20") = rcapc.Current.Value.MrpPayType(19)

                                        ' The row's key is the six-character form, while the
                                        ' Contains check above uses the raw MrpPseudoCode.
                                        dt.Rows.Add(dr)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        Next i
                    End If
                End While
            End If
        Catch ex1 As MissingPrimaryKeyException
        Catch ex As Exception
        End Try
        ' The table is returned even if loading failed part way, so callers may get a partial or
        ' empty table but never Nothing for a non-blank Retsys.
        Return dt
    End Function

#End Region

#Region "Call Logging"
    '#################################################
    '###      TELTANORNet Call Logging
    '###     WORKSTATION RUN Call Logging
    '#################################################
    Public Property CallLogging() As Boolean
        Get
            ' The getter reads the module field _CallLogging.
            Return _CallLogging
        End Get
        Set(ByVal value As Boolean)
            _CallLogging = value
            If Not value Then
                ' Turning logging off closes the log at once. Turning it on only sets the flag.
                CloseCallLog()
            End If
        End Set
    End Property

#End Region

End Module
