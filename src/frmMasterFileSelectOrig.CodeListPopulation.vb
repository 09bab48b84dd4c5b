Imports TELTANORSystem.Databases
Imports SolteZa.GlobalServerCalls
Imports System.Collections.Generic
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This sub builds a table with the various comment types. It saves the Comment Types in a 
    ''' Dictionary.  The Dictionary is ordered by the Comment Type
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateCommentTypes()
        Dim vasCommentTypes() As GlobalServerCalls.CommentType
        Dim k As Integer 'used for Dictionary Lookup
        Dim vsCommentTypesCount As Integer 'count of all Comment Types
        Dim vsCommentTypes As String = "0"
        HidePlanCodes()
        ' Comment types are fetched only when the dictionary is empty. Later calls reuse it and
        ' make no server call.
        If _CommentTypesDictionary Is Nothing OrElse _CommentTypesDictionary.Count = 0 Then
            _mainForm.DisplayStatus("Getting Comment Types")
            vasCommentTypes = GlobalServerCalls.GetCommentTypes(_MySocketProxy, "000")
            ' The status is cleared before the null check, so an early exit leaves no stale
            ' message. On that exit the list is not filled and FillTo is not called.
            _mainForm.DisplayStatus("")
            'Did Database call return any comments
            If vasCommentTypes Is Nothing Then Exit Sub
            'Fill the Comment Types Dictionary
            For k = 0 To vasCommentTypes.Length - 1
                'Dictionary Operation - Adding Comment Type to the Comment Type Dictionary
                _CommentTypesDictionary.Add(vasCommentTypes(k).Code, vasCommentTypes(k))
            Next
        End If

        'Fill the List Box from the Comment Types Dictionary
        'If we are calling this from Edit Screens, then set the listbox index to match comment type
        '  already existing in the data.
        Select Case strCallingForm.ToLower
            ' strCallingForm is lowercased before comparison, so "useevents" matches in any
            ' casing. It must not be Nothing when a Populate method runs. Any other value skips
            ' the event step and uses the entries already held.
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(0) As String

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupData(     'in vb6, RaiseEvent is optional
                    arValues,             'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount)           'loads from qlBxFromArray.Items.Count, know thy data.
                                          'psuedo-ByVal on the array length integer assures
                                          '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                HideListBoxes10()

        End Select

        With qlstBxFrom
            'Put Comment Types from Records into the List Box
            For Each kvp As KeyValuePair(Of String, CommentType) In _CommentTypesDictionary
                'Dictionary Operation - Adding Comment Type to the list box
                vsCommentTypes = kvp.Value.Code
                vsCommentTypesCount = vsCommentTypesCount + 1
                'Fill the list box with the Comment Types from the Comment Types Dictionary
                If Trim(Format(vsCommentTypes, "")) <> "" Then
                    ' PadRight(2) puts a one-character code in a two-wide field, e.g. "C" gives "C
                    ' - ". Longer codes are not cut.
                    .Items.Add(vsCommentTypes.ToString.PadRight(2, " "c) & " - " & kvp.Value.Code)
                    For k = 0 To arrayEntryValue.Length - 1
                        If Trim(arrayEntryValue(k)) <> "" Then
                            ' Exit For flags only the first matching entry. With
                            ' booUseOnlyExistingCodes set, a repeated entry value is therefore not
                            ' moved a second time.
                            If arrayEntryValue(k).ToString.Trim = vsCommentTypes.ToString.Trim Then
                                arrayEntryFound(k) = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

            ' This pass runs only after every master code has been checked, so the found flags are
            ' final here. Entries move in array order, not in list order.
            For k = 0 To arrayEntryValue.Length - 1
                If Trim(Format(arrayEntryValue(k), "")) <> "" Then
                    ' When booUseOnlyExistingCodes is True, only entries matched to a listed code
                    ' above are moved. When it is False, every non-blank entry is moved, known or
                    ' not.
                    If Not (booUseOnlyExistingCodes And Not arrayEntryFound(k)) Then
                        vsCommentTypes = arrayEntryValue(k).ToString.PadRight(2, " "c)
                        AddTo(vsCommentTypes)
                    End If
                End If
            Next

        End With
        FillTo()
    End Sub

    ''' <summary>
    ''' This sub fills the list box with the Retirement Systems.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateRetSystem()
        Dim vsRetSys As String
        Dim vnRetSys As Integer
        Dim vnEntryRetSys As Integer
        Dim rmrs As PERPAY.M_RET_SYSTEM

        Dim i As Integer

        HidePlanCodes()

        Select Case strCallingForm.ToLower
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(1 + 3) As String   'note: optional desc field is #4 here (RetSystemName, RetSystemName, Comment, Description)

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupData(
                    arValues,            'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount)           'loads from qlBxFromArray.Items.Count, know thy data.
                'psuedo-ByVal on the array length integer assures
                '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                HideListBoxes5()

        End Select
        ' Sized to match arrayEntryValue so that capturedData(i) holds the list text for entry i.
        Dim capturedData(arrayEntryValue.Length - 1) As String
        With qlstBxFrom
            'Put Retirement System Code and Name from the Retirement Systems Dictionary to the List Box
            For Each ms As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _RetirementSystemDictionary
                'Get A Single Record from the M_RET_SYSTEM Dictionary
                rmrs = CType(ms.Value, PERPAY.M_RET_SYSTEM)

                'Dictionary Operation - Adding Retirement System Code and Name to the list box
                vsRetSys = rmrs.MrsCode.ToString
                ' TryParse leaves vnRetSys at 0 for a non-numeric code, and entries must be above
                ' 0 to match, so such codes are listed but never matched. The comparison is
                ' numeric: code "07" and entry "7" both give 7 and match.
                Integer.TryParse(vsRetSys, vnRetSys)
                'Fill the list box with the results Retirement System, Mrs_Code and Mrs_Name are retrieved from the 
                ' M_RET_SYSTEM Dictionary.
                .Items.Add(vsRetSys.ToString.PadRight(2, " "c) & " - " & rmrs.MrsName)

                For i = 0 To arrayEntryValue.Length - 1
                    ' A blank or non-numeric entry parses to 0, which the check below rejects.
                    ' TryParse always assigns, so the previous entry's value cannot carry over.
                    Integer.TryParse(arrayEntryValue(i), vnEntryRetSys)
                    If vnEntryRetSys > 0 Then
                        If vnEntryRetSys = vnRetSys Then
                            arrayEntryFound(i) = True
                            ' Stores the same text that was added to the list box, so the moved
                            ' entry reads like the listed one.
                            capturedData(i) = vsRetSys.ToString.PadRight(2, " "c) & " - " & rmrs.MrsName
                            Exit For
                        End If
                    End If
                Next
            Next

            For i = 0 To arrayEntryValue.Length - 1
                If Trim(Format(arrayEntryValue(i), "")) <> "" Then
                    If Not (booUseOnlyExistingCodes And Not arrayEntryFound(i)) Then
                        ' A captured line is the code padded to two, plus " - " (five characters
                        ' together), plus the name. It exceeds five only when the name is not
                        ' empty, e.g. "7 " & " - " & "ABC" is 8 long. Otherwise the bare entry
                        ' padded to two is moved.
                        If Format(capturedData(i), "").Length > 5 Then
                            vsRetSys = capturedData(i)
                        Else
                            vsRetSys = arrayEntryValue(i).ToString.PadRight(2, " "c)
                        End If
                        AddTo(vsRetSys)
                    End If
                End If
            Next
        End With
        FillTo()
    End Sub

    ''' <summary>
    ''' This sub builds a table with the various retirement Accounts from the M_RET_AC table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateRetAccount(ByVal RetSysCodes As String)
        Dim vsRetAcct As String
        Dim vnRetAcct As Integer
        Dim vnRetAcct2 As Integer
        Dim vsRetSystemCodes As String = RetSysCodes
        Dim vasRetAccts() As String
        Dim i As Integer

        HidePlanCodes()

        Select Case strCallingForm.ToLower
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(1 + 8) As String   'note: optional desc field is #8 here (RetSysCodes, RetAcct, Comment, Fund1 --> Fund4, Desc)

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupDataEX(
                    arValues,            'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount,           'loads from qlBxFromArray.Items.Count, know thy data.
                    vsRetSystemCodes)     'a string for retrieval selection data       
                'psuedo-ByVal on the array length integer assures
                '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                HideListBoxes10()

        End Select

        'Put Retirement Accounts into the List Box
        With qlstBxFrom
            'PUT RETIREMENT ACCT IN ARRAY
            ReDim vasRetAccts(arrayEntryValue.Length - 1)
            Dim VaRetACSAsArray As RetAC() = GlobalServerCalls.GetRetACs(_MySocketProxy, vsRetSystemCodes)

            'Put Retirement Accounts into a dictionary to remove duplicates.
            Dim dtRetAccts As New Dictionary(Of String, RetAC)
            For Each vsRetACTemp As RetAC In VaRetACSAsArray
                vsRetAcct = vsRetACTemp.AC
                ' Keeps the first RetAC seen for each AC value. Later rows with the same AC are
                ' dropped, so each account appears once in the list.
                If Not dtRetAccts.ContainsKey(vsRetAcct) Then
                    dtRetAccts.Add(vsRetAcct, vsRetACTemp)
                End If
            Next

            'Put Retirement Accounts from the Retirement Accounts Dictionary to the List Box
            For Each kvpRetAcct As KeyValuePair(Of String, RetAC) In dtRetAccts
                vsRetAcct = kvpRetAcct.Key

                If IsNumeric(vsRetAcct) Then
                    Integer.TryParse(vsRetAcct, vnRetAcct)
                End If

                'Dictionary Operation - Adding Retirement Account to the list box.
                .Items.Add(vsRetAcct & " - " & kvpRetAcct.Value.RetStatDedDescription.TrimEnd)
                For i = 0 To arrayEntryValue.Length - 1
                    If IsNumeric(arrayEntryValue(i)) Then
                        Integer.TryParse(arrayEntryValue(i), vnRetAcct2)
                        ' The numeric comparison ignores leading zeros: account "0012" matches
                        ' entry "12".
                        If IsNumeric(vsRetAcct) AndAlso vnRetAcct2 = vnRetAcct Then
                            arrayEntryFound(i) = True
                            vasRetAccts(i) = vsRetAcct & " - " & kvpRetAcct.Value.RetStatDedDescription.TrimEnd
                            Exit For
                        End If
                    End If
                Next
            Next

            For i = 0 To arrayEntryValue.Length - 1
                If Trim(Format(arrayEntryValue(i), "")) <> "" Then
                    If Not (booUseOnlyExistingCodes And Not arrayEntryFound(i)) Then
                        ' A matched account code of five characters or fewer is replaced by the
                        ' entry value padded to two. Only longer codes are moved as they came from
                        ' the retrieved accounts.
                        If Format(vasRetAccts(i), "").Length > 5 Then
                            vsRetAcct = vasRetAccts(i)
                        Else
                            vsRetAcct = arrayEntryValue(i).ToString.PadRight(2, " "c)
                        End If
                        AddTo(vsRetAcct)
                    End If
                End If
            Next
        End With
        FillTo()
    End Sub

    ''' <summary>
    ''' This sub builds a table with F columns for Field Mnemonics
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateFieldMnemonics()
        Dim vsFieldMnemonicCode As String
        Dim vsFieldSaveValue As String
        Dim vsFieldName As String
        Dim vsFieldMnemonic As String
        Dim vsFieldDescription As String
        Dim vrwFieldOption As DataRow
        Dim i As Integer

        HidePlanCodes()

        'Nothing to show if the table has not been built
        If _dtM_Field_Master Is Nothing OrElse _dtM_Field_Master.Rows.Count = 0 Then
            'DM_Field table has not been built for the current record.
            Exit Sub
        End If

        'Fill the List Box from the M_Field_Master datatable
        'If we are calling this from Edit Screens, then set the listbox index to match the field already 
        '   existing in the data.
        Select Case strCallingForm.ToLower
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(0) As String

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupData(     'in vb6, RaiseEvent is optional
                    arValues,             'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount)           'loads from qlBxFromArray.Items.Count, know thy data.
                'psuedo-ByVal on the array length integer assures
                '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                '   value of 15 was straight out of the original code        
                Select Case _itemCount
                    Case 8
                        HideListBoxes8()
                    Case 15
                        HideListBoxes15()
                End Select
        End Select

        With qlstBxFrom
            'Put Field Menmonics and Names from the Field Masterfile to the List Box
            For Each vrwFieldOption In _dtM_Field_Master.Rows
                'Dictionary Operation - Adding FieldMnemonics to the list box
                vsFieldMnemonicCode = vrwFieldOption("FieldMnemonic").ToString
                vsFieldName = vrwFieldOption("FieldName").ToString
                vsFieldDescription = vrwFieldOption("Description").ToString
                'Fill the list box with the results.  FdMnName and FdMnDesc are retrieved from the 
                ' DM_Field_Master table.

                If Trim(Format(vsFieldMnemonicCode, "")) <> "" Then
                    .Items.Add(vsFieldMnemonicCode.PadRight(2, " "c) & " - " & vsFieldName)
                    'Now need to know if it is previously selected
                    For i = 0 To arrayEntryValue.Length - 1
                        If Trim(arrayEntryValue(i)) <> "" Then
                            If arrayEntryValue(i).ToString.Trim = vsFieldMnemonicCode.Trim Then
                                arrayEntryFound(i) = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

            For i = 0 To arrayEntryValue.Length - 1
                If Trim(Format(arrayEntryValue(i), "")) <> "" Then
                    If Not (booUseOnlyExistingCodes And Not arrayEntryFound(i)) Then
                        vsFieldMnemonicCode = arrayEntryValue(i).ToString.PadRight(2, " "c)
                        ' Rows.Find needs a primary key on _dtM_Field_Master, or it throws. The
                        ' lookup value is the entry padded to two characters.
                        vrwFieldOption = _dtM_Field_Master.Rows.Find(vsFieldMnemonicCode)

                        ' An entry with no row is skipped even when booUseOnlyExistingCodes is
                        ' False, so a mnemonic missing from the table is never moved.
                        If Not vrwFieldOption Is Nothing Then

                            vsFieldName = vrwFieldOption("FieldName").ToString
                            vsFieldDescription = vrwFieldOption("Description").ToString

                            AddTo(vsFieldMnemonicCode & " - " & vsFieldName)
                        End If
                    End If
                End If
            Next

        End With
        FillTo()
    End Sub

    ''' <summary>
    ''' This sub builds a table with F columns for Columns
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateColumns()
        HidePlanCodes()

        ' Rebuilt from fixed values on every call. Nothing is read from the server for report
        ' columns.
        Dim dtColumns As New DataTable("dtColumns")
        Dim CodeColumn As DataColumn, rowNewRow As DataRow
        Dim vsCode As String
        Dim vsDescription As String
        Dim pkCodeColumn(0) As DataColumn
        Dim i As Integer

        dtColumns.Clear()
        dtColumns.Columns.Clear()

        'Add the Column Code to the dtColumns table.  This column will be the key.
        CodeColumn = dtColumns.Columns.Add("Code", System.Type.GetType("System.String"))
        'Add the Column Description to the dtColumns table.  
        dtColumns.Columns.Add("Description", System.Type.GetType("System.String"))

        'Make the CodeColumn the key column.
        pkCodeColumn(0) = CodeColumn
        'Add a new row to the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "BU"
        'Give the Description a value.
        rowNewRow.Item("Description") = "Budget"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "P"
        'Give the Description a value.
        rowNewRow.Item("Description") = "Position"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "PA"
        'Give the Description a value.
        rowNewRow.Item("Description") = "Position Adjustment"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "PX"
        'Give the Description a value.
        rowNewRow.Item("Description") = "Position + Position Adjustment"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "R"
        'Give the Description a value.
        rowNewRow.Item("Description") = "rel"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "A"
        'Give the Description a value.
        rowNewRow.Item("Description") = "Assignment"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "AA"
        'Give the Description a value.
        rowNewRow.Item("Description") = "Assignment Adjustment"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "AX"
        'Give the Description a value.
        rowNewRow.Item("Description") = "A + AA"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)
        'Create another new row in the dtColumns table.
        rowNewRow = dtColumns.NewRow()
        'Give the Code a value.
        rowNewRow.Item("Code") = "FA"
        'Give the Description a value.
        rowNewRow.Item("Description") = "FTE Available"
        'Add the Row to the dtColumns table.
        dtColumns.Rows.Add(rowNewRow)

        'Make the CodeColumn the key column.
        dtColumns.PrimaryKey = pkCodeColumn

        Select Case strCallingForm.ToLower
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(0) As String

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupData(     'in vb6, RaiseEvent is optional
                    arValues,             'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount)           'loads from qlBxFromArray.Items.Count, know thy data.
                'psuedo-ByVal on the array length integer assures
                '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                HideListBoxes5()

        End Select

        'Put Columns from the dtColumns into the List Box
        With qlstBxFrom
            'Put Columns from the dtColumns into the List Box
            For Each rowNewRow In dtColumns.Rows

                'Dictionary Operation - Adding Codes and Descriptions to the list box
                vsCode = rowNewRow("Code").ToString
                vsDescription = rowNewRow("Description").ToString
                'Fill the list box with the results of the data in the dtColumns table.
                .Items.Add(vsCode.PadRight(2, " "c) & " - " & vsDescription)
                For i = 0 To arrayEntryValue.Length - 1
                    If Trim(arrayEntryValue(i)) <> "" Then
                        If arrayEntryValue(i).ToString.Trim = vsCode.Trim Then
                            arrayEntryFound(i) = True
                            Exit For
                        End If
                    End If
                Next
            Next

            For i = 0 To arrayEntryValue.Length - 1
                If Trim(Format(arrayEntryValue(i), "")) <> "" Then
                    If Not (booUseOnlyExistingCodes And Not arrayEntryFound(i)) Then
                        vsCode = arrayEntryValue(i).ToString.PadRight(2, " "c)
                        ' Find relies on PrimaryKey having been set to the Code column above. An
                        ' entry that finds no row among the nine fixed codes is not moved.
                        rowNewRow = dtColumns.Rows.Find(vsCode)

                        If Not rowNewRow Is Nothing Then
                            vsDescription = rowNewRow("Description").ToString

                            AddTo(vsCode & " - " & vsDescription)
                        End If
                    End If
                End If
            Next

        End With
        FillTo()
    End Sub

    ''' <summary>
    ''' This sub builds a table with the various pay types from the M_PAY_TYPE table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function PopulatePayType() As String
        Dim vsPayType As String

        HidePlanCodes()

        'Put Pay Types from the Pay Types Dictionary to the List Box
        Select Case strCallingForm.ToLower
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(9) As String

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupData(     'in vb6, RaiseEvent is optional
                    arValues,             'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount)           'loads from qlBxFromArray.Items.Count, know thy data.
                'psuedo-ByVal on the array length integer assures
                '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                HideListBoxes10()

        End Select

        With qlstBxFrom
            'Put Pay Type Codes and Names from the Pay Types Dictionary to the List Box
            For Each pt As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _PayTypeDictionary
                'Get A Single Record from the M_PAY_TYPE Dictionary
                Dim vsPTCode As String = CType(pt.Value, PERPAY.M_PAY_TYPE).Code

                'Dictionary Operation - Adding Pay Type Code and Name to the list box
                'Fill the list box with the results.  PT_Code and PT_Name are retrieved from the 
                ' M_PAY_TYPE Dictionary.
                .Items.Add(vsPTCode.ToString.PadRight(4, " "c) & " - " & CType(pt.Value, PERPAY.M_PAY_TYPE).Name)
                ' The loop always reads indexes 0 to 15, so arrayEntryValue must hold at least
                ' sixteen elements, none of them Nothing, or ToString fails. There is no Exit For,
                ' so a pay type that appears twice in the entries is moved twice.
                ' booUseOnlyExistingCodes is not consulted here, and entries that match no pay
                ' type are never moved.
                For i As Integer = 0 To 15
                    If arrayEntryValue(i).ToString.Trim = vsPTCode.ToString.Trim Then
                        arrayEntryFound(i) = True
                        AddTo(vsPTCode.ToString.PadRight(4, " "c) & " - " & CType(pt.Value, PERPAY.M_PAY_TYPE).Name)
                    End If
                Next
            Next

        End With

        FillTo()
        ' Always returns an empty string.
        Return ("")
    End Function
    ''' <summary>
    ''' This sub builds a table with the various pay schedule from the M_PAY_SCHED table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function PopulatePaySched() As String
        Dim vsPaySched As String
        Dim i, j As Integer

        HidePlanCodes()

        Select Case strCallingForm.ToLower
            Case Is = "useevents"
                'we use events from when the masterfile form called us
                'events check outside this sub, it simplifies our processing.

                'set up a local array of strings
                Dim arValues(9) As String

                'fire the ClientOpener-registered events to fill the array
                RaiseEvent SetupData(     'in vb6, RaiseEvent is optional
                    arValues,             'needs a psuedo-ByRef array by dimming it outside of RaiseEvent
                    _itemCount)           'loads from qlBxFromArray.Items.Count, know thy data.
                'psuedo-ByVal on the array length integer assures
                '   that client database(s) don't muck with it.

                'with the array now filled, set our listbox from it, for all known master files
                SetValues(arValues)

                'tell our global array worker to hide boxes for this module from our display queue.
                HideListBoxes10()

        End Select

        With qlstBxFrom
            'Put Pay Schedule Codes and Descriptions from the Pay Schedule data table to the List Box
            If Not _PayScheduleColumnsAdded Then
                'Pay Schedule Data Table has not been built yet
                GlobalServerCalls.GetPayScheduleShortRecords(_MySocketProxy)
            End If

            ' Codes are padded to six and descriptions to thirty, e.g. "A" becomes "A     "
            ' followed by " - " and the thirty-wide description. The same text is used for the
            ' moved entry, so both lists show it alike.
            For i = 0 To _PayScheduleDataTable.Rows.Count - 1
                'Dictionary Operation - Adding Pay Schedule Code and Name to the list box
                vsPaySched = _PayScheduleDataTable.Rows(i).Item("KeyCol").ToString
                'Fill the list box with the results.  KeyCol and Description are retrieved from the 
                ' PaySchedule data table.
                .Items.Add(vsPaySched.ToString.PadRight(6, " "c) & " - " & _PayScheduleDataTable.Rows(i).Item("Description").ToString.PadRight(30, " "c))
                ' Indexes 0 to 19 are read every time, so arrayEntryValue must hold at least
                ' twenty elements that are not Nothing. Each matching entry moves the schedule at
                ' once, with no Exit For, so duplicate entries move it more than once. Entries
                ' that match no schedule are never moved.
                For j = 0 To 19
                    If arrayEntryValue(j).ToString.Trim = vsPaySched.ToString.Trim Then
                        arrayEntryFound(j) = True
                        AddTo(vsPaySched.ToString.PadRight(6, " "c) & " - " & _PayScheduleDataTable.Rows(i).Item("Description").ToString.PadRight(30, " "c))
                    End If
                Next
            Next

        End With
        FillTo()
        ' Always returns an empty string.
        Return ("")
    End Function
    ''' <summary>
    ''' This sub builds a table with the various Work Calendars from the M_WORK_CALENDAR table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateWorkCalendar()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the Contract Types from the M_JOB table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateContractType()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Pay Lines from the Pay Line Type Masterfile.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulatePayLine()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Salary Schedules from the M_SAL_SCHD table.
    ''' It gets those values from the M_SAL_SCHD file.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateSalarySchedule()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Job Codes from the M_JOB table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateJobCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Personnel Action Codes from the M_PAF_ACTION table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulatePAFActionCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Voluntary Codes from the M_VOLUNTRY_DED table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateVolDed()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Dependent Codes from the M_DEP_CODE table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateDependentCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Level Codes from the EMP_LEVEL_HISTORY table
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateLevelCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Plan Codes from the PlanCodes dictionary.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulatePlanCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with various Benefit Status Codes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateBenefitStatus()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the package codes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulatePackageCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the report codes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateReportCode()

    End Sub

    ''' <summary>
    ''' This sub builds a table with Leave Groups
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateLeaveGroup()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the Comment Types
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateCmnType()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Pay Location from the M_Pay Location table 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulatePayLocation()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Control Groups 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateCtrlGp()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various Employment Type 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function PopulateEmpType() As String

        Return ("")
    End Function

    ''' <summary>
    ''' This sub builds a table with the various Bargaining Units
    ''' </summary>
    ''' <remarks></remarks>
    Private Function PopulateBargainingUnit() As String

        Return ("")
    End Function

    ''' <summary>
    ''' This sub builds a table of the fields attributes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateField()

    End Sub

    ''' <summary>
    ''' This sub builds a table with the various State Deduction Codes from the M_STA_DED Table.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function PopulateStaDed() As String

        Return ("")
    End Function

End Class
