' Shared WinForms helpers: they line grid headers up with their columns, copy a menu item's icon,
' text and shortcut onto a toolbar button and a context menu item, swap control characters in
' strings for punctuation, and grow per-textbox autocomplete lists. They also fill and select year
' and month combo boxes. The month helpers depend on a list layout: PERS lists run January to
' December, while STRS lists run July to June and end with Other. Each Set/Get pair uses the same
' code table, so both tables must be edited together. Every routine except BReplace swallows
' exceptions, so a failure can leave a control only partly set.
Option Explicit On
Option Strict On
Imports TELTANORSystem.GUI.Controls

Partial Module modGlobal

    ''' <summary>
    ''' Makes each header follow its column's cell alignment, so headings line up over right-aligned
    ''' or centered data. Columns with blank header text or left-aligned cells keep their header
    ''' style. Top, middle and bottom variants of right or center all become the middle variant for
    ''' the header.
    ''' </summary>
    Public Sub SetupGridColumnHeaders(ByRef qg As TELTANORGridNET)
        Try
            Dim tempColumn As DataGridViewColumn
            For Each tempColumn In qg.Columns
                If tempColumn.HeaderText = "" Then
                    'do nothing
                ElseIf tempColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight OrElse _
                    tempColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight OrElse _
                    tempColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight Then
                    Dim MyCellStyle As DataGridViewCellStyle
                    ' The header's style object is fetched, its alignment changed, and then it is
                    ' assigned back through a lookup by column name.
                    MyCellStyle = tempColumn.HeaderCell.Style
                    MyCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    qg.Columns(tempColumn.Name).HeaderCell.Style = MyCellStyle
                ElseIf tempColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter OrElse _
                    tempColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter OrElse _
                    tempColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter Then
                    Dim MyCellStyle As DataGridViewCellStyle
                    MyCellStyle = tempColumn.HeaderCell.Style
                    MyCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    qg.Columns(tempColumn.Name).HeaderCell.Style = MyCellStyle
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The icon is loaded into tsm first, so the context item and the button both copy the new
    ''' image. tscm is filled before tsb is checked, so it still gets updated when tsb is Nothing.
    ''' </summary>
    Public Sub SetupMenuAndButton(ByVal tsm As ToolStripMenuItem, ByVal tsb As ToolStripButton, ByVal Iconname As String,
                              Optional tscm As ToolStripMenuItem = Nothing)
        Try
            ' A blank or whitespace-only icon name leaves the menu item's current image in place.
            If Trim(Iconname) <> "" Then
                tsm.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon(Iconname).ToBitmap
            End If
            If tscm IsNot Nothing Then
                tscm.Image = tsm.Image
                tscm.Text = tsm.Text
                tscm.ShortcutKeyDisplayString = tsm.ShortcutKeyDisplayString
            End If
            If tsb Is Nothing Then Return
            ' Image and text are copied only for the parts that the button's display style shows.
            ' A text-only button keeps whatever image it already had.
            If tsb.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText OrElse
            tsb.DisplayStyle = ToolStripItemDisplayStyle.Image Then
                tsb.Image = tsm.Image
            End If
            If tsb.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText OrElse
            tsb.DisplayStyle = ToolStripItemDisplayStyle.Text Then
                tsb.Text = tsm.Text
            End If
            ' The tooltip strips the ampersand mnemonic markers. For example, "&Save" with
            ' shortcut display "Ctrl+S" gives "Save [Ctrl+S]", and with no shortcut it gives just
            ' "Save".
            If tsm.ShortcutKeyDisplayString = "" Then
                tsb.ToolTipText = Replace(tsm.Text, "&", "")
            Else
                tsb.ToolTipText = Replace(tsm.Text, "&", "") & " [" & tsm.ShortcutKeyDisplayString & "]"
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns s with NUL turned into a semicolon, tab into a comma, LF into a period and CR into a
    ''' colon. Each replacement keeps its position, so CR LF becomes ":.".
    ''' </summary>
    Public Function BReplace(ByVal s As String, Optional CompressSpaces As Boolean = False) As String
        If CompressSpaces Then
            ' One Replace pass only halves each run of spaces, so it repeats until no double space
            ' is left: four spaces become two, then one.
            Do While InStr(s, "  ") > 0
                s = Replace(s, "  ", " ")
            Loop
        End If
        s = Replace(Replace(Replace(Replace(s, Chr(0), ";"), Chr(9), ","), Chr(10), "."), Chr(13), ":")
        Return s
    End Function
    ''' <summary>
    ''' On the first call for a textbox, this creates a new collection, switches the box to
    ''' SuggestAppend from a custom source, and records the box in the dictionary. Later calls
    ''' append to the box's collection and skip strings already present. A Nothing or empty string,
    ''' or a Nothing textbox, does nothing.
    ''' </summary>
    Public Sub AddStringToCustomSourceDicForTextBoxes(ByVal theTextBox As TextBox, theString As String)
        Try
            If String.IsNullOrEmpty(theString) Then
                Exit Sub
            End If
            If theTextBox Is Nothing Then
                Exit Sub
            End If

            Dim theStringCollection As AutoCompleteStringCollection = Nothing

            With CustomSourceDicForTextBoxes
                If Not .ContainsKey(theTextBox) Then
                    theStringCollection = New AutoCompleteStringCollection
                    theStringCollection.Add(theString)
                    theTextBox.AutoCompleteCustomSource = theStringCollection
                    theTextBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    theTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
                    .Add(theTextBox, theStringCollection)
                Else
                    ' The collection is read back from the textbox, not from the dictionary, so a
                    ' custom source assigned elsewhere after the first call is the one that grows.
                    theStringCollection = theTextBox.AutoCompleteCustomSource
                    If theStringCollection.IndexOf(theString) >= 0 Then
                        Exit Sub
                    Else
                        theStringCollection.Add(theString)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo with 32 years, from MiddleYear - 15 to MiddleYear + 16, and always selects
    ''' index 15, which holds MiddleYear. For example, MiddleYear 100 lists 85 through 116 and
    ''' selects 100.
    ''' </summary>
    Public Sub LoadYearCombo(ByVal theCTL As TELTANORComboBox, ByVal MiddleYear As Integer)
        Try
            Dim S As Integer
            With theCTL
                .Clear()
                S = MiddleYear - 15
                Dim i, SelectIndex As Integer
                SelectIndex = 0
                For i = 0 To 31
                    If S = MiddleYear Then SelectIndex = i
                    .Items.Add(S.ToString)
                    S += 1
                Next
                .SelectedIndex = SelectIndex
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends without clearing, so a second call duplicates the months. Index equals month minus
    ''' one, which is the layout SetPERSActualMonth expects.
    ''' </summary>
    Public Sub LoadPERSMonthCombo2(ByVal theCTL As TELTANORComboBox)
        Try
            theCTL.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June",
                                                "July", "August", "September", "October",
                                                "November", "December"})
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Thirteen items starting at July. Other sits at index 12, which SetSTRSActualMonth picks for
    ''' unlisted codes.
    ''' </summary>
    Public Sub LoadSTRSMonthCombo(ByVal theCTL As TELTANORComboBox)
        Try
            theCTL.Items.AddRange(New Object() {"July", "August", "September", "October",
                                                "November", "December", "January", "February",
                                                "March", "April", "May", "June", "Other"})
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Codes 1 to 96 wrap every 12, giving index (code - 1) mod 12; for example, 26 selects index
    ''' 1, February. Codes outside 1 to 96 select index 0. Text that CInt cannot convert keeps the
    ''' default 1 and also selects January.
    ''' </summary>
    Public Sub SetPERSActualMonth(ByRef qdd As TELTANORComboBox, ByVal Month As String)
        Try
            Dim ActualMonth As Integer = 1
            Try
                ActualMonth = CInt(Month)
            Catch ex As Exception
            End Try
            Select Case ActualMonth
                Case 1, 13, 25, 37, 49, 61, 73, 85
                    qdd.SelectedIndex = 0
                Case 2, 14, 26, 38, 50, 62, 74, 86
                    qdd.SelectedIndex = 1
                Case 3, 15, 27, 39, 51, 63, 75, 87
                    qdd.SelectedIndex = 2
                Case 4, 16, 28, 40, 52, 64, 76, 88
                    qdd.SelectedIndex = 3
                Case 5, 17, 29, 41, 53, 65, 77, 89
                    qdd.SelectedIndex = 4
                Case 6, 18, 30, 42, 54, 66, 78, 90
                    qdd.SelectedIndex = 5
                Case 7, 19, 31, 43, 55, 67, 79, 91
                    qdd.SelectedIndex = 6
                Case 8, 20, 32, 44, 56, 68, 80, 92
                    qdd.SelectedIndex = 7
                Case 9, 21, 33, 45, 57, 69, 81, 93
                    qdd.SelectedIndex = 8
                Case 10, 22, 34, 46, 58, 70, 82, 94
                    qdd.SelectedIndex = 9
                Case 11, 23, 35, 47, 59, 71, 83, 95
                    qdd.SelectedIndex = 10
                Case 12, 24, 36, 48, 60, 72, 84, 96
                    qdd.SelectedIndex = 11
                Case Else
                    qdd.SelectedIndex = 0
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same table as SetPERSActualMonth but returns the calendar month 1 to 12; for
    ''' example, 50 returns 2. Unconvertible or out-of-range input returns 1.
    ''' </summary>
    Public Function GetPERSActualMonth(ByVal Month As String) As Integer
        Try
            Dim ActualMonth As Integer = 1
            Try
                ActualMonth = CInt(Month)
            Catch ex As Exception
            End Try
            Select Case ActualMonth
                Case 1, 13, 25, 37, 49, 61, 73, 85
                    Return 1
                Case 2, 14, 26, 38, 50, 62, 74, 86
                    Return 2
                Case 3, 15, 27, 39, 51, 63, 75, 87
                    Return 3
                Case 4, 16, 28, 40, 52, 64, 76, 88
                    Return 4
                Case 5, 17, 29, 41, 53, 65, 77, 89
                    Return 5
                Case 6, 18, 30, 42, 54, 66, 78, 90
                    Return 6
                Case 7, 19, 31, 43, 55, 67, 79, 91
                    Return 7
                Case 8, 20, 32, 44, 56, 68, 80, 92
                    Return 8
                Case 9, 21, 33, 45, 57, 69, 81, 93
                    Return 9
                Case 10, 22, 34, 46, 58, 70, 82, 94
                    Return 10
                Case 11, 23, 35, 47, 59, 71, 83, 95
                    Return 11
                Case 12, 24, 36, 48, 60, 72, 84, 96
                    Return 12
                Case Else
                    Return 1
            End Select
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Selects the first item whose first bytesOfString characters equal s. Shorter items are
    ''' compared whole. For example, s "Mar" with 3 on a PERS month list selects index 2, March. A
    ''' Nothing or empty s, or no match, selects index 0. A negative length makes Mid throw; that
    ''' exception is swallowed and the selection is left unchanged.
    ''' </summary>
    Friend Sub SelectItemByString(ByRef qdd As TELTANORComboBox, s As String, bytesOfString As Integer)
        Try
            Dim gotIt As Boolean
            Dim i As Integer
            With qdd
                'first find out if this string is in the list
                If s IsNot Nothing AndAlso s > "" Then
                    For i = 0 To .Items.Count - 1
                        If Mid(.Items.Item(i).ToString, 1, bytesOfString) = s Then
                            gotIt = True
                            Exit For
                        End If
                    Next
                End If
                ' After a loop that finds no match, i equals the item count, so gotIt, not i,
                ' decides the selection.
                If gotIt Then
                    .SelectedIndex = i
                Else
                    .SelectedIndex = 0
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each group of codes maps to an index in the July-first list; for example, 35 selects index
    ''' 1, August. Codes not listed, such as 0, 61 or anything above 92, select Other at index 12.
    ''' Text that CInt cannot convert keeps the default 1 and therefore selects July, not Other.
    ''' </summary>
    Public Sub SetSTRSActualMonth(ByRef qdd As TELTANORComboBox, ByVal Month As String)
        Try
            Dim ActualMonth As Integer = 1
            Try
                ActualMonth = CInt(Month)
            Catch ex As Exception
            End Try
            Select Case ActualMonth
                Case 1, 21, 33, 34, 41, 64, 81
                    qdd.SelectedIndex = 0
                Case 2, 22, 35, 36, 42, 62, 82
                    qdd.SelectedIndex = 1
                Case 3, 23, 37, 38, 43, 63, 83
                    qdd.SelectedIndex = 2
                Case 4, 24, 39, 40, 44, 84
                    qdd.SelectedIndex = 3
                Case 5, 25, 45, 53, 54, 65, 85
                    qdd.SelectedIndex = 4
                Case 6, 26, 46, 55, 56, 66, 86
                    qdd.SelectedIndex = 5
                Case 7, 27, 47, 57, 58, 67, 87
                    qdd.SelectedIndex = 6
                Case 8, 28, 48, 59, 60, 68, 88
                    qdd.SelectedIndex = 7
                Case 9, 29, 49, 69, 73, 74, 89
                    qdd.SelectedIndex = 8
                Case 10, 30, 50, 70, 75, 76, 90
                    qdd.SelectedIndex = 9
                Case 11, 31, 51, 71, 77, 78, 91
                    qdd.SelectedIndex = 10
                Case 12, 32, 52, 72, 79, 80, 92
                    qdd.SelectedIndex = 11
                Case Else
                    '"Other"
                    qdd.SelectedIndex = 12
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same code groups as SetSTRSActualMonth, but returns the calendar month of the item at that
    ''' index: index 0 (July) returns 7, and the count wraps to 1 at January. Unlisted codes return
    ''' 13 for Other, and unconvertible text returns 7.
    ''' </summary>
    Public Function GetSTRSActualMonth(ByVal Month As String) As Integer
        Try
            Dim ActualMonth As Integer = 1
            Try
                ActualMonth = CInt(Month)
            Catch ex As Exception
            End Try
            Select Case ActualMonth
                Case 1, 21, 33, 34, 41, 64, 81
                    Return 7
                Case 2, 22, 35, 36, 42, 62, 82
                    Return 8
                Case 3, 23, 37, 38, 43, 63, 83
                    Return 9
                Case 4, 24, 39, 40, 44, 84
                    Return 10
                Case 5, 25, 45, 53, 54, 65, 85
                    Return 11
                Case 6, 26, 46, 55, 56, 66, 86
                    Return 12
                Case 7, 27, 47, 57, 58, 67, 87
                    Return 1
                Case 8, 28, 48, 59, 60, 68, 88
                    Return 2
                Case 9, 29, 49, 69, 73, 74, 89
                    Return 3
                Case 10, 30, 50, 70, 75, 76, 90
                    Return 4
                Case 11, 31, 51, 71, 77, 78, 91
                    Return 5
                Case 12, 32, 52, 72, 79, 80, 92
                    Return 6
                Case Else
                    '"Other"
                    Return 13
            End Select
        Catch ex As Exception
        End Try
    End Function
End Module
