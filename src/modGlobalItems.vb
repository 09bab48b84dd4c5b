' Helpers for forms, formatting and fixed-length records, grouped in one module. The tree-node and
' menu collectors keep their results in Static locals that persist between calls. Recursive calls
' append to that shared list, so only the top-level call may pass reset True. The SSN, number and
' district helpers turn raw strings into display text and back. Most of them return Nothing on bad
' input instead of throwing. The district combo loader ends the whole application when the
' district data or the logon district cannot be found.
Option Compare Binary
Option Explicit On
Option Infer Off
Imports System.Collections.Generic
Imports System.Text
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.DataErrorLogger
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNet
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORLibraryClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines.dtProcess
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines.dtProcess.ExtensionMethods
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Partial Module modGlobal

    ''' <summary>
    ''' Walks the tree depth-first and adds each child before its subtree, so a root with children A
    ''' (holding A1) and B yields A, A1, B. The root n itself is never added. Callers must pass
    ''' reset True, or nodes from earlier calls remain in the result.
    ''' </summary>
    Public Function getAllSubNodesOfTreeView(n As TreeNode, Optional reset As Boolean = False) As System.Collections.ICollection

        Static theNodes As New Collection

        If reset Then
            ' A new collection replaces the old one rather than clearing it, so collections
            ' returned by earlier calls are left unchanged.
            theNodes = New Collection
        End If

        For Each aNode As TreeNode In n.Nodes
            theNodes.Add(aNode)
            ' The return value is ignored because the recursive call appends into the same static
            ' collection.
            getAllSubNodesOfTreeView(aNode)
        Next

        getAllSubNodesOfTreeView = theNodes

    End Function

    Public Function getAllMenuItemsOnForm(theForm As Form) As ArrayList

        ' retrieve all controls from the form
        Dim allControls As ArrayList = getAllControlsOnForm(theForm)

        getAllMenuItemsOnForm = New ArrayList
        ' loop thru and add the menustrip menus
        For Each aControl As Control In allControls
            ' An exact type comparison, so controls whose type derives from MenuStrip are not
            ' matched.
            If aControl.GetType Is GetType(MenuStrip) Then
                ' Passing reset True gives each strip a fresh list, so items from earlier strips
                ' are not added twice.
                getAllMenuItemsOnForm.AddRange(GetAllMenuItemsOnMenuStrip(CType(aControl, MenuStrip), True))
            End If
        Next

    End Function

    ''' <summary>
    ''' Top-level strip items are not added themselves; only their dropdown descendants are
    ''' gathered.
    ''' </summary>
    Public Function GetAllMenuItemsOnMenuStrip(theMenuStrip As MenuStrip, reset As Boolean) As ArrayList

        Static theMenuItems As New ArrayList

        If reset Then
            theMenuItems = New ArrayList
        End If

        For Each menu As ToolStripItem In theMenuStrip.Items

            ' Each top-level item restarts the inner static list, so AddRange copies just that
            ' item's descendants.
            theMenuItems.AddRange(GetAllMenuItemsOnToolStripItem(menu, True))
        
        Next

        GetAllMenuItemsOnMenuStrip = theMenuItems

    End Function
    Public Function GetAllMenuItemsOnToolStripItem(theToolStripItem As ToolStripItem, reset As Boolean) As ArrayList

        Static theMenuItems As New ArrayList

        If reset Then
            theMenuItems = New ArrayList
        End If
        ' Precondition: every top-level item must be a ToolStripMenuItem, because CType throws
        ' InvalidCastException for separators or other item types.
        Dim parentMenu As ToolStripMenuItem = CType(theToolStripItem, ToolStripMenuItem)

        For Each child As ToolStripItem In parentMenu.DropDownItems

            ' TryCast returns Nothing for separators and other non-menu dropdown entries, so they
            ' are skipped.
            Dim childMenuItem As ToolStripMenuItem = TryCast(child, ToolStripMenuItem)

            If Not (childMenuItem Is Nothing) Then
                If childMenuItem.DropDownItems.Count = 0 Then
                    theMenuItems.Add(childMenuItem)
                Else
                    theMenuItems.Add(childMenuItem)
                    ' Nested items recurse with reset False, so grandchildren land in the same
                    ' list right after their parent.
                    GetAllMenuItemsOnToolStripItem(childMenuItem, reset:=False)
                End If
            End If

        Next
        ' Returns the static list itself; a later call with reset True replaces the reference, not
        ' the list's contents.
        Return theMenuItems

    End Function
    ''' <summary>
    ''' Any mode not listed here produces an empty string.
    ''' </summary>
    Friend Function ModeString(mode As DATA_FORM_MODE) As String

        ModeString = ""

        Select Case mode

            Case DATA_FORM_MODE.ADD_RECORD

                ModeString = "Add"

            Case DATA_FORM_MODE.CHANGE_RECORD

                ModeString = "Change"

            Case DATA_FORM_MODE.EXTEND_RECORD

                ModeString = "Extend"

            Case DATA_FORM_MODE.INSPECT_RECORD

                ModeString = "Inspect"

        End Select

    End Function

    ''' <summary>
    ''' Inserts dashes after positions 3 and 5, so "123456789" becomes "123-45-6789". Mid tolerates
    ''' short input: "1234" gives "123-4-".
    ''' </summary>
    Friend Function FormatSSN(ssn As String) As String
        If ssn Is Nothing Then
            Return Nothing
        End If
        Dim sb As New StringBuilder
        sb.Append(Mid(ssn, 1, 3))
        sb.Append("-")
        sb.Append(Mid(ssn, 4, 2))
        sb.Append("-")
        sb.Append(Mid(ssn, 6, 4))

        Return sb.ToString

    End Function
    Friend Function UnformatSSN(formattedValue As String) As String

        ' Carefully remove these dashes and only these dashes
        ' As users may enter hyphenized information in which case
        ' we don't want to lose these
        If formattedValue Is Nothing Then
            Return Nothing
        End If
        Dim sb As New StringBuilder
        Dim ssn As String = Nothing
        Try


            ' Keeps positions 1–3, 5–6 and 8–11, dropping whatever sits at positions 4 and 7.
            ' "123-45-6789" gives "123456789", and dashes anywhere else survive.
            sb.Append(Mid(formattedValue, 1, 3))
            sb.Append(Mid(formattedValue, 5, 2))
            sb.Append(Mid(formattedValue, 8, 4))

            ssn = sb.ToString
        Catch ex As Exception
            ssn = Nothing
        End Try
        Return ssn

    End Function


    Friend Function getFullYear(value As String) As String

        Try
            ' Any exception from the core routine becomes Nothing instead of propagating.
            getFullYear = CoreRoutines.getFullYear(value)
        Catch ex As Exception
            getFullYear = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Replaces each character that IsNumeric rejects with "?", then pads to nine characters, so
    ''' "12-3" becomes "12?3?????". Longer input is not truncated, and Nothing input throws.
    ''' </summary>
    Public Function PadSSN(ssn As String) As String

        Dim sb As New StringBuilder
        Dim counter As Integer

        For counter = 0 To ssn.Length - 1
            If IsNumeric(ssn.Chars(counter).ToString) Then
                sb.Append(ssn.Chars(counter), 1)
            Else
                sb.Append(Space(1))
            End If
        Next

        ' The non-digit placeholders are spaces, and they all become "?" here.
        sb.Replace(CChar(Space(1)), "?"c)


        If sb.Length < 9 Then sb.Append("?"c, (9 - sb.Length))

        PadSSN = sb.ToString

    End Function

    Friend Function ProcessSiteNumber(value As String) As String

        Try

            ' CInt rounds fractional text, so "07" gives "7". The "#0" format keeps zero as "0".
            ' Text that is not numeric throws and yields Nothing.
            ProcessSiteNumber = Format(CInt(value), "#0")

        Catch ex As Exception

            ProcessSiteNumber = Nothing

        End Try

    End Function
    ''' <summary>
    ''' Returns Nothing when noOfDecimals is negative, when maxLength is zero or less, or when
    ''' noOfDecimals exceeds maxLength. Text that fails to parse is formatted as 0, since TryParse
    ''' leaves the target at zero.
    ''' </summary>
    Friend Function GetFormattedNumericValue(theValue As String, noOfDecimals As Integer, maxLength As Integer) As String

        If noOfDecimals < 0 Then Return Nothing

        ' No of decimals may not be negative
        If maxLength <= 0 Then Return Nothing
        ' The max length specifies the character length of the value being returned
        If noOfDecimals > maxLength Then Return Nothing
        ' The max length should be at least equal to the no of decimals
        Try

            Dim value As Double = 0

            Dim valueI As Integer = 0

            Dim picture As String = Nothing

            Dim tempValue As String = Nothing

            ' Assemble the format picture

            ' If the number has a decimal
            ' do NOT strip the decimal from the value being passed
            If noOfDecimals > 0 Then

                ' Acquire the value by parsing
                Double.TryParse(theValue, value)

                ' then creating the decimal picture
                picture = "0." & New String("0"c, noOfDecimals)

            Else

                ' Acquire the value by parsing
                Integer.TryParse(theValue, valueI)

                ' No picture is necessary for a whole number
                ' just specify the max length
                picture = New String("0"c, maxLength)

            End If

            ' now do the formatting
            If noOfDecimals > 0 Then
                tempValue = Format(value, picture)
            Else
                tempValue = Format(valueI, picture)
            End If

            ' Correct any overflow
            If tempValue.Length > maxLength Then

                Dim no_of_chars As Integer = tempValue.Length - maxLength
                tempValue = tempValue.Substring(no_of_chars)

            End If

            GetFormattedNumericValue = tempValue

        Catch ex As Exception

            GetFormattedNumericValue = Nothing

        End Try

    End Function
    ''' <summary>
    ''' Returns Nothing when there is no combo, no selection (index -1), no tag on the selected
    ''' item, or an error while reading the tag.
    ''' </summary>
    Friend Function GetSelectedListItemTag(ByRef theCombo As TELTANORComboBox) As Object

        If theCombo Is Nothing Then Return Nothing

        Dim selectedItem As Integer = theCombo.SelectedIndex

        If selectedItem < 0 Then Return Nothing

        If Not theCombo.ListItemHasTag(selectedItem) Then Return Nothing

        Dim tag As Object = Nothing

        Try

            tag = theCombo.ListItemTag(selectedItem)

        Catch ex As Exception

            ' Silently deal with any errors

        End Try
        Return tag

    End Function
    ''' <summary>
    ''' Fills the combo with an optional blank " ", an optional "00", then each allowed district
    ''' number, skipping duplicates. It then selects the entry matching the logon district UserDiNo.
    ''' </summary>
    Public Sub LoadDistrictDropdown(ByRef cbo As TELTANORComboBox, Optional includeBlank As Boolean = False, Optional includeZero As Boolean = False)

        Dim district As String = Nothing
        Dim errMessage As New StringBuilder

        With cbo

            .Items.Clear()

            If includeBlank Then
                district = " "
                .Items.Add(district)
            End If


            If includeZero Then

                district = "00"
                .Items.Add(district)

            End If

            For Each kvp As KeyValuePair(Of String, IMasterfileRetriever) In _DistrictsDictionary

                If IsDistrictAllowed(kvp.Key) Then

                    ' Each dictionary value must be a DISTRICT, or the CType throws.
                    district = CType(kvp.Value, DISTRICT).No
                    If Not .Items.Contains(district) Then
                        .Items.Add(district)
                    End If

                End If

            Next

            ' The count includes the blank and "00" entries, so this check only fires when neither
            ' option was requested and no district was added.
            If .Items.Count = 0 Then

                With errMessage

                    .AppendLine("Your system is not configured correctly to view employee data.")
                    .AppendLine()
                    .AppendLine("Specific cause: District masterfile couldn't be retrieved")

                End With

                ' After the message, End terminates the whole process immediately.
                MsgBox(errMessage.ToString, MsgBoxStyle.Critical, ApplicationFriendlyName)
                End

            End If

            Dim logonDistrictIndex As Integer = -1 ' not found


            For counter As Integer = 0 To .Items.Count - 1

                ' Option Compare Binary makes this an exact match, so "05" and "5" differ.
                If CStr(.Items(counter)) = UserDiNo Then
                    .SelectedIndex = counter
                    logonDistrictIndex = counter
                    Exit Sub
                End If

            Next

            ' Reached only when the loop found no match, because a match exits the sub.
            If logonDistrictIndex < 0 Then

                With errMessage

                    .AppendLine("Your system is not configured correctly to view employee data.")
                    .AppendLine()
                    .AppendLine("Specific cause: Logon district not found in masterfile records")

                End With

                MsgBox(errMessage.ToString, MsgBoxStyle.Critical, ApplicationFriendlyName)
                End

            End If


        End With

    End Sub
    ''' <summary>
    ''' The first non-empty result is cached for the life of the process, so later changes to
    ''' UserDiNo or UserDiName are not reflected. For example, "12" and "North" give "12 - North", a
    ''' blank name gives "District 12", and a non-numeric number gives the name alone.
    ''' </summary>
    Public Function GetDistrictString() As String

        Static _value As String = ""

        If _value <> "" Then Return _value

        Dim b1 As String = Format(UserDiNo, "")
        Dim b2 As String = Format(UserDiName, "")

        If IsNumeric(b1) AndAlso Not BlankStringValue(b2.Trim) Then
            _value = b1 & " - " & b2
        ElseIf IsNumeric(b1) Then
            _value = "District " & b1
        Else
            _value = b2
        End If
        Return _value

    End Function

    Public Function ByteArrayToString(byteArray() As Byte) As String
        Try

            Dim arraySize As Integer = If(byteArray Is Nothing, 0, byteArray.Length)

            ' Nothing input yields an empty string, since arraySize is 0 on this path.
            If (byteArray Is Nothing) Then

                Return New String(CChar(Space(1)), arraySize)

            End If


            Dim sb As New StringBuilder
            For Each b As Byte In byteArray

                ' Chr maps each byte value to a character, one character per byte; any exception
                ' returns Nothing.
                sb.Append(Chr(b))

            Next

            Return sb.ToString

        Catch ex As Exception

            Return Nothing

        End Try

    End Function


    ''' <summary>
    ''' Cuts each non-blank buffer into RecordLen-sized slices and collects them all, in order, into
    ''' one array. A buffer of length 10 with RecordLen 4 gives three records: positions 1–4, 5–8
    ''' and 9–10, the last shorter. Null or all-blank buffers contribute nothing.
    ''' </summary>
    Public Function SplitRecords(RecordBuffers() As String, RecordLen As Integer) As String()

        ' initialize local variables

        Dim TotalRecords As Integer = 0
        Dim Records() As String = Nothing


        ' loop thru all the buffers passed in

        For RecordBuffer As Integer = LBound(RecordBuffers) To UBound(RecordBuffers)

            Dim StartPos As Integer = 1

            If Not (RecordBuffers(RecordBuffer) Is Nothing) Then

                ' loop thru the record based on the defined length

                For counter As Integer = 0 To CInt(Math.Ceiling(RecordBuffers(RecordBuffer).Length / RecordLen)) - 1

                    ' determine if this is not a blank buffer
                    If RecordBuffers(RecordBuffer) IsNot Nothing AndAlso RecordBuffers(RecordBuffer).Trim <> "" Then

                        ' increment total number of records

                        TotalRecords += 1

                        ' extend the array to hold the incoming record

                        ReDim Preserve Records(0 To TotalRecords - 1)


                        ' Set the current record into the array
                        ' arrays are zero based so subtract 1 from total records
                        Records(TotalRecords - 1) = Mid(RecordBuffers(RecordBuffer), StartPos, RecordLen)


                        ' move the starting position of the next record for processing
                        StartPos = StartPos + RecordLen

                    End If

                Next

            End If

        Next

        ' Stays Nothing when no buffer produced a record.
        SplitRecords = Records

    End Function
    Public Function GetStateCodes() As String()

        ' Enum.GetNames returns the member names ordered by their underlying values.
        Return [Enum].GetNames(GetType(STATES))

    End Function
    Public Sub LoadStatesInCombo(theCombo As TELTANORComboBox)


        Dim stateCodes As String() = GetStateCodes()

        With theCombo

            .Clear()
            ' A blank entry comes first, and it is selected at the end so no state is chosen by
            ' default.
            .AddItem("", "")

            For Each item As String In stateCodes
                ' Each state code is passed as both arguments of AddItem.
                .AddItem(item, item)
            Next
            .SelectedIndex = 0
        End With

    End Sub


End Module
