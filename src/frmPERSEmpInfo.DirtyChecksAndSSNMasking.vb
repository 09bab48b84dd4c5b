' Supports the employee retirement form with several helpers. SortDetails reorders appointment
' records by effective date, newest first. IsDirty combines four change checks that compare text
' boxes against saved originals or read flags the form keeps. PopXferRecord copies the on-screen
' name into the transfer record. EnforceUserSecForDisplayPanel picks how much of the SSN or
' external reference to show, based on the user's security settings. The remaining members set up
' icons and tooltips and build display names.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem


Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the three name parts so they can be rendered as a single display string with a suffix.
    ''' </summary>
    Private Class Names
        Public lname As String = ""
        Public fname As String = ""
        Public mname As String = ""

        Sub New(ByVal lname As String, ByVal fname As String, ByVal mname As String)
            Me.lname = lname
            Me.fname = fname
            Me.mname = mname
        End Sub

        ''' <summary>
        ''' Format the Name to the retirement standard of "LastName, FirstName MI"
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FormattedNames(suffix As String) As String
            ' A blank last name yields an empty string, so the suffix is never shown for a
            ' nameless record.
            If Trim(lname) = "" Then
                FormattedNames = ""
            Else

                ' The middle part is always preceded by a space, so "Doe", "Jane", "" and suffix
                ' "X" give "Doe, Jane  (X)" with two spaces.
                FormattedNames = lname.Trim() + ", " + fname.Trim() + " " + mname.Trim + " (" + (suffix) + ")"
            End If
        End Function
    End Class

    ''' <summary>
    ''' Record is passed ByRef and replaced by a new array, so the caller sees the sorted order; if
    ''' anything throws, the caller keeps the original array.
    ''' </summary>
    Private Sub SortDetails(ByRef Record() As GlobalServerCalls.DPERSAPPT)
        Try
            Dim SortedDetails As New SortedList(Of String, GlobalServerCalls.DPERSAPPT)
            Dim key As String
            Dim CountRec As Integer

            ' Null or empty input is left untouched.
            If (Record Is Nothing OrElse Record.Length = 0) Then Exit Sub

            For Each rec As GlobalServerCalls.DPERSAPPT In Record
                ' Entries that are Nothing, or that have no SSN, are left out of the sort.
                If rec IsNot Nothing AndAlso
                   rec.Value.RpaSsn IsNot Nothing Then
                    ' The key is the effective date as a CCYYMMDD string, so text order matches
                    ' date order.
                    key = getCCYYMMDDStringFromDate(rec.Value.RpaApptEffDate)

                    'if a row occurs more than once we add a "." to the end of this row so that we don't lose a row during the sorting process
                    Do While SortedDetails.ContainsKey(key)
                        key = key & "."
                    Loop
                    If Not SortedDetails.ContainsKey(key) Then SortedDetails.Add(key, rec)
                    CountRec = CountRec + 1
                End If
            Next

            ' If every entry was filtered out, the array is left as it was.
            If CountRec = 0 Then Exit Sub

            Dim SortedRecord(Record.Length - 1) As GlobalServerCalls.DPERSAPPT

            ' The SortedList iterates in ascending order and fills the new array from the end, so
            ' the newest date lands nearest index 0. With 3 records and 1 filtered out, slots 2
            ' and 1 are filled and slot 0 stays Nothing.
            Dim index As Integer = Record.Length - 1
            For Each item As KeyValuePair(Of String, GlobalServerCalls.DPERSAPPT) In SortedDetails
                SortedRecord(index) = item.Value
                index = index - 1
            Next
            Record = SortedRecord

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unsubscribes itself first, so each AddHandler produces only one callback.
    ''' </summary>
    Private Sub FinishedUpdating(UpdateStatus As String, msg As String)
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        ' Only status "03" marks the form as saved; any other status shows msg to the user
        ' instead.
        If (UpdateStatus <> "03") Then
            DisplayStatus(msg)
        Else
            _IsSaved = True
        End If
    End Sub

    ''' <summary>
    ''' When the screen is read-only, this always reports clean. Otherwise the checks short-circuit
    ''' in order, and the first that finds a change returns True.
    ''' </summary>
    Private Function IsDirty() As Boolean
        If UserSecurityManager.USERSEC_RCAPERS.ScreenUpdateable = False Then Return False
        If RetirementMasterDirty() Then Return True
        If RetirementMasterMyCalPERSDirty() Then Return True
        If PERSIDDirty() Then Return True
        If AppointmentIDDirty() Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Checks if the Reitrement Master leaves changed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RetirementMasterDirty() As Boolean
        'scenario 1: This checks that the original and current values are the same and that there is no text

        If IsNothing(_OriginalRecords) AndAlso
            qtxtActLName.Text.Trim() = "" AndAlso
            qtxtActFName.Text.Trim() = "" AndAlso
            qtxtActMidInit.Text.Trim() = "" Then
            Return False
        End If

        'scenario 2: If there are different values
        If _OriginalRecords.LastName <> qtxtActLName.Text OrElse
            _OriginalRecords.FirstName <> qtxtActFName.Text OrElse
            _OriginalRecords.MiddleInit <> qtxtActMidInit.Text Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Checks if the Reitrement Master leaves changed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RetirementMasterMyCalPERSDirty() As Boolean
        ' Only reports the form's flag; it never inspects field values.
        Try
            If _RetMasterDirty Then Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Checks if the PERSID leaves changed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PERSIDDirty() As Boolean
        Try
            'The current persid will be an empty string so it will error out on the second part of the test.
            If IsNothing(_CurrentPXRF) Then
                If qtbId.Text.Trim() = "" Then Return False
                Return True
            End If

            ' Untrimmed exact comparison against the loaded ID; any exception falls through to
            ' False.
            If qtbId.Text <> _CurrentPXRF.Value.PxrfPersId Then Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

    Private Function AppointmentIDDirty() As Boolean
        Try
            ' Reports the form's appointment-ID flag unchanged.
            If _AppIDDirty Then Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

    Private Sub PopXferRecord()
        Try
            ' Names are trimmed before storing. DrmSsn0 and DrmStatus get fixed values, and "A "
            ' keeps its trailing space. An exception partway through leaves the record partly
            ' filled.
            With _XferRecord
                .DrmDiNo = _CurrentEmployee.District
                .DrmLastName = Trim(qtxtActLName.Text)
                .DrmFirstName = Trim(qtxtActFName.Text)
                .DrmMidInit = Trim(qtxtActMidInit.Text)

                .DrmSsn = _CurrentEmployee.SSN
                .DrmSsn0 = "0"
                .DrmStatus = "A "
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Shared, so the setting applies to every instance of this form, not only the one receiving
    ''' the event.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    ''' <summary>
    ''' Snapshot of the name fields that RetirementMasterDirty compares against the text boxes.
    ''' </summary>
    Private Structure OriginalRecs
        Dim LastName As String
        Dim FirstName As String
        Dim MiddleInit As String
    End Structure

    ''' <summary>
    '''     Format and return SSN appropriate to current users security permission
    ''' </summary>
    ''' <param name="e">Employee record, as of current screen display</param>
    ''' <returns>Array of string. First element is empID#, second element is SSN 
    '''     (#-- and ##-- record returns both elements; *,%,S,E,1,2 only returns single element)</returns>
    ''' <remarks></remarks>
    Private Function EnforceUserSecForDisplayPanel(e As Employee.EMP_DATA) As String()
        ' Two slots are returned. The single-value modes fill only d(0) and leave d(1) Nothing,
        ' and any exception turns the whole result into Nothing.
        Dim d(1) As String
        Try
            Dim shift As String

            shift = EntryPoint._SecuritySettings("GUIEMPID")
            If Not String.IsNullOrEmpty(Trim(shift)) Then   ' user has employee shift ID variable defined
                ' If the first ten characters of the setting are blank, the full SSN is shown
                ' formatted.
                If Mid(shift, 1, 10) = Space(10) Then ' blank ind on General screen, check if there is a MASK
                    d(0) = FormatSSN(e.SSN)
                    Return d
                Else
                    ' The first character selects the mode. For the mask modes, characters 2 to 10
                    ' form a nine-character mask.
                    Select Case shift(0)
                        Case "#"
                            ' ExtRef converted to Integer is tested as a Boolean, so zero takes
                            ' the Else branch. A value that cannot be converted throws, which
                            ' makes the result Nothing.
                            If CType(e.ExtRef, Integer) Then
                                d(0) = e.ExtRef
                            Else
                                d(0) = FormatSSN(New String("*", 9)) ' >9000 have no SSNs
                            End If

                        Case "*"
                            d(0) = FormatSSN(New String("*", 9))
                        Case "%"
                            ' Shows only SSN characters 6 to 9, so "123456789" becomes
                            ' "***-**-6789".
                            d(0) = "***-**-" & Mid(e.SSN, 6, 4)
                        Case "S"
                            ' Each "@" in the mask copies the SSN character at the same position;
                            ' other mask characters are copied literally. Mask "@@@@@XXXX" with
                            ' SSN "123456789" builds "12345XXXX" before formatting. An SSN shorter
                            ' than the mask throws, and the result becomes Nothing.
                            Dim ssnMask As String = Mid(shift, 2, 9)
                            Dim ssnBuilder As New Text.StringBuilder
                            For i = 1 To ssnMask.Length
                                If Mid(ssnMask, i, 1) = "@" Then
                                    ssnBuilder.Append(e.SSN(i - 1))
                                Else
                                    ssnBuilder.Append(ssnMask(i - 1))
                                End If
                            Next
                            d(0) = FormatSSN(ssnBuilder.ToString())
                        ' Prefers the external reference and falls back to the masked SSN only
                        ' when ExtRef converts to zero.
                        Case "E"
                            If CType(e.ExtRef, Integer) Then
                                d(0) = e.ExtRef
                            Else
                                Dim ssnMask As String = Mid(shift, 2, 9)
                                Dim ssnBuilder As New Text.StringBuilder
                                For i = 1 To ssnMask.Length
                                    If Mid(ssnMask, i, 1) = "@" Then
                                        ssnBuilder.Append(e.SSN(i - 1))
                                    Else
                                        ssnBuilder.Append(ssnMask(i - 1))
                                    End If
                                Next
                                d(0) = FormatSSN(ssnBuilder.ToString())
                            End If

                        ' Returns the masked SSN first and the external reference second.
                        Case "1"
                            Dim ssnMask As String = Mid(shift, 2, 9)
                            Dim ssnBuilder As New Text.StringBuilder
                            For i = 1 To ssnMask.Length
                                If Mid(ssnMask, i, 1) = "@" Then
                                    ssnBuilder.Append(e.SSN(i - 1))
                                Else
                                    ssnBuilder.Append(ssnMask(i - 1))
                                End If
                            Next
                            d(0) = FormatSSN(ssnBuilder.ToString())
                            If CType(e.ExtRef, Integer) Then
                                d(1) = e.ExtRef
                            Else
                                d(1) = "No ExtRef"
                            End If

                        ' Same two values as mode "1", but with the external reference first and
                        ' the masked SSN second.
                        Case "2"
                            If CType(e.ExtRef, Integer) Then
                                d(0) = e.ExtRef
                            Else
                                d(0) = "No ExtRef"
                            End If
                            Dim ssnMask As String = Mid(shift, 2, 9)
                            Dim ssnBuilder As New Text.StringBuilder
                            For i = 1 To ssnMask.Length
                                If Mid(ssnMask, i, 1) = "@" Then
                                    ssnBuilder.Append(e.SSN(i - 1))
                                Else
                                    ssnBuilder.Append(ssnMask(i - 1))
                                End If
                            Next
                            d(1) = FormatSSN(ssnBuilder.ToString())

                        ' An unrecognised mode character hides the SSN entirely.
                        Case Else
                            d(0) = FormatSSN(New String("*", 9))
                    End Select
                End If
            Else    ' no SEC shift var? Try EMPMASK env variable for mask info
                ' The fallback setting is matched as a whole string, so only exactly "#", "*" or
                ' "%" are recognised, and everything else is fully masked.
                shift = EntryPoint._SecuritySettings("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(shift)) Then
                    Select Case shift
                        Case "#"
                            If CType(e.ExtRef, Integer) Then
                                d(0) = e.ExtRef
                            Else
                                d(0) = FormatSSN(New String("*", 9))
                            End If
                        Case "*"
                            d(0) = FormatSSN(New String("*", 9))
                        Case "%"
                            d(0) = "***-**-" & Mid(e.SSN, 6, 4)
                        Case Else
                            d(0) = FormatSSN(New String("*", 9))
                    End Select
                Else
                    'user has no SEC shift var AND no EMPMASK var
                    d(0) = FormatSSN(e.SSN)
                End If
            End If

        Catch
            d = Nothing
        End Try

        Return d
    End Function

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

#Region "Startup Setup"

    Private Sub SetupMenuIcons()
        ' The menu items and toolbar buttons reuse the same icon names, so each action looks the
        ' same in both places.
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmSave.ToolTipText = "Save"
        tsmSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbAddRow.ToolTipText = "Add Row"
        tsbAddRow.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsbDeleteRow.ToolTipText = "Delete Row"
        tsbDeleteRow.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsbAddRowAppID.ToolTipText = "Add Row"
        tsbAddRowAppID.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsbDeleteRowAppID.ToolTipText = "Delete Row"
        tsbDeleteRowAppID.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsmFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsbFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap

        tsmNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsbNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap

        tsmPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsbPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap

        tsmLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsbLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

    End Sub

    Private Sub SetupToolbar()
        ' The tooltips list the keyboard shortcuts; this method only sets the text and images.
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    End Sub

#End Region

    ''' <summary>
    ''' Builds "Last, First M" from the employee. Unlike Names.FormattedNames, it omits the trailing
    ''' space when there is no middle initial and adds no suffix.
    ''' </summary>
    Private Function getDisplayedName(emp As Employee) As String
        Dim str As New System.Text.StringBuilder
        str.Append(Trim(emp.LastName))
        str.Append(",")
        str.Append(Space(1))
        str.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) <> "" Then
            str.Append(Space(1))
            str.Append(Trim(emp.MiddleInitial))
        End If

        Return str.ToString()
    End Function

    ''' <summary>
    ''' Zero-based column positions, so grid code can use names instead of bare indexes.
    ''' </summary>
    Private Enum Cols
        Inactive = 0
        EffPeriod = 1
        EffDate = 2
        LastDate = 3
        ApptID = 4
        CovCode = 5
        Rate = 6
        RateType = 7
    End Enum


End Class
