' Holds the removal, reordering, sorting and toolbar handlers of a selection form. Its twenty
' target list boxes, qlstbx0 to qlstbx19, are numbered slots that Reorder treats as holding one
' code each, and qlstBxFrom holds the source codes. strMFType picks one of two removal paths: one
' swaps the selected code for a blank placeholder in place, and the other removes every selected
' code and then calls Reorder to pack the rest into the lowest-numbered slots. The two sort
' routines share booSortByCode and booSortByDesc; each flips its own flag to alternate ascending
' and descending order and clears the other's flag. The Hide helpers only turn off visibility from
' a cut-off upward, and the Fill helpers move codes between the pending arrays, the slots and text
' boxes.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    'index is number of point level minus 1; length is description length

    Private Sub HideListBoxes10()
        ' Hides slots 10 to 19 and leaves slots 0 to 9 as they were, so at most ten slots stay
        ' visible.
        qlstbx10.Visible = False
        qlstbx11.Visible = False
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    ''' <summary>
    ''' Same pattern with a cut-off of 12, so at most slots 0 to 11 stay visible; HideListBoxes15
    ''' and 16 do likewise from their own cut-offs.
    ''' </summary>
    Private Sub HideListBoxes12()
        qlstbx12.Visible = False
        qlstbx13.Visible = False
        qlstbx14.Visible = False
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    Private Sub HideListBoxes15()
        qlstbx15.Visible = False
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    Private Sub HideListBoxes16()
        qlstbx16.Visible = False
        qlstbx17.Visible = False
        qlstbx18.Visible = False
        qlstbx19.Visible = False
    End Sub

    Private Sub HidePlanCodes()
        ' Hides the heading label and all twenty level labels, while HidePlanCodes5 and
        ' HidePlanCodes10 leave the heading and levels 1 to 5 or 1 to 10 as they are.
        qlblColHeading2.Visible = False
        qlblLevel1.Visible = False
        qlblLevel2.Visible = False
        qlblLevel3.Visible = False
        qlblLevel4.Visible = False
        qlblLevel5.Visible = False
        qlblLevel6.Visible = False
        qlblLevel7.Visible = False
        qlblLevel8.Visible = False
        qlblLevel9.Visible = False
        qlblLevel10.Visible = False
        qlblLevel11.Visible = False
        qlblLevel12.Visible = False
        qlblLevel13.Visible = False
        qlblLevel14.Visible = False
        qlblLevel15.Visible = False
        qlblLevel16.Visible = False
        qlblLevel17.Visible = False
        qlblLevel18.Visible = False
        qlblLevel19.Visible = False
        qlblLevel20.Visible = False
    End Sub

    Private Sub HidePlanCodes5()
        qlblLevel6.Visible = False
        qlblLevel7.Visible = False
        qlblLevel8.Visible = False
        qlblLevel9.Visible = False
        qlblLevel10.Visible = False
        qlblLevel11.Visible = False
        qlblLevel12.Visible = False
        qlblLevel13.Visible = False
        qlblLevel14.Visible = False
        qlblLevel15.Visible = False
        qlblLevel16.Visible = False
        qlblLevel17.Visible = False
        qlblLevel18.Visible = False
        qlblLevel19.Visible = False
        qlblLevel20.Visible = False
    End Sub

    Private Sub HidePlanCodes10()
        qlblLevel11.Visible = False
        qlblLevel12.Visible = False
        qlblLevel13.Visible = False
        qlblLevel14.Visible = False
        qlblLevel15.Visible = False
        qlblLevel16.Visible = False
        qlblLevel17.Visible = False
        qlblLevel18.Visible = False
        qlblLevel19.Visible = False
        qlblLevel20.Visible = False
    End Sub

    Private Sub FillTo()
        ' Walks pending entries 0 to 19 and passes to AddTo each value not marked found and not
        ' blank after trimming; when booUseOnlyExistingCodes is set, nothing is added at all.
        Dim c As Integer = 0

        Do
            If Not arrayEntryFound(c) AndAlso Not booUseOnlyExistingCodes AndAlso arrayEntryValue(c).ToString().Trim() <> "" Then AddTo(arrayEntryValue(c))
            c += 1
        Loop While c <= 19
    End Sub

    Private Sub FillToPos()
        ' Unlike FillTo, ignores booUseOnlyExistingCodes and also hands AddToPlan the index c, so
        ' each unfound non-blank value arrives with its level position.
        Dim c As Integer = 0

        Do
            If Not arrayEntryFound(c) AndAlso arrayEntryValue(c).ToString().Trim() <> "" Then AddToPlan(arrayEntryValue(c), c)
            c += 1
        Loop While c <= 19
    End Sub
    ''' <summary>
    ''' Leaves toArray holding the text of the last non-null item in listB, or unchanged when there
    ''' is none; with items "A" and "B" it ends as "B". Reorder passes an array element ByRef, so
    ''' the write lands in that element.
    ''' </summary>
    Private Sub FillArray(ByRef toArray As String, listB As ListBox)
        For Each it As Object In listB.Items
            If it IsNot Nothing Then toArray = it.ToString()
        Next
    End Sub

    Private Sub FillBox(target As TELTANORTextBox, listB As ListBox, length As Integer, Optional leadingZeros As Boolean = False)
        Try
            ' Copies the first item of listB, cut by Mid to its first length characters, into
            ' target; Mid returns the whole text when it is shorter, so "1234" with length 2 gives
            ' "12" and "7" gives "7". With leadingZeros the cut text is trimmed and passed to
            ' CoreRoutines.GetFixedLengthString with 2, "0"c and False.
            If Not leadingZeros Then
                target.Text = Mid(listB.Items(0).ToString(), 1, length)
            Else
                target.Text = CoreRoutines.GetFixedLengthString(Trim(Mid(listB.Items(0).ToString(), 1, length)), 2, "0"c, False)
            End If
        Catch ex As Exception
            ' An empty listB makes Items(0) throw, and any failure here, including one in the
            ' fixed-length call, leaves target blank instead of propagating.
            target.Text = ""
        End Try
    End Sub

    Private Sub FillBoxWin(target As TextBox, listB As ListBox, length As Integer)
        Try
            ' Same as the plain branch of FillBox but for a standard TextBox, with the same
            ' blank-on-failure rule.
            target.Text = Mid(listB.Items(0).ToString(), 1, length)
        Catch ex As Exception
            target.Text = ""
        End Try
    End Sub

    Private Sub qbttnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        ' The listed types take RemoveSpecific, which keeps every slot at its position. "package
        ' code" does so only when strCallingForm is "bm0230", and every other case falls through
        ' to RemoveGeneral, which compacts the slots.
        Select Case strMFType
            Case "plan code", "level code", "plan range", "package level code", "plan code from", "plan code new", "plan code add"
                RemoveSpecific()
                Exit Sub

            Case "package code"
                If strCallingForm = "bm0230" Then
                    RemoveSpecific()
                    Exit Sub
                End If
        End Select

        RemoveGeneral()
    End Sub

    Private Sub RemoveSpecific()
        ' Acts only on the first slot, in order 0 to 19, that has a selection; selections in later
        ' slots are ignored. The code is replaced by a single-space item and Reorder is not
        ' called, so no later code moves down, and the slot keeps an entry that FillBox would read
        ' as " ".
        If qlstbx0.SelectedItem IsNot Nothing Then
            qlstbx0.Items.Remove(qlstbx0.SelectedItem)
            qlstbx0.Items.Add(" ")
        ElseIf qlstbx1.SelectedItem IsNot Nothing Then
            qlstbx1.Items.Remove(qlstbx1.SelectedItem)
            qlstbx1.Items.Add(" ")
        ElseIf qlstbx2.SelectedItem IsNot Nothing Then
            qlstbx2.Items.Remove(qlstbx2.SelectedItem)
            qlstbx2.Items.Add(" ")
        ElseIf qlstbx3.SelectedItem IsNot Nothing Then
            qlstbx3.Items.Remove(qlstbx3.SelectedItem)
            qlstbx3.Items.Add(" ")
        ElseIf qlstbx4.SelectedItem IsNot Nothing Then
            qlstbx4.Items.Remove(qlstbx4.SelectedItem)
            qlstbx4.Items.Add(" ")
        ElseIf qlstbx5.SelectedItem IsNot Nothing Then
            qlstbx5.Items.Remove(qlstbx5.SelectedItem)
            qlstbx5.Items.Add(" ")
        ElseIf qlstbx6.SelectedItem IsNot Nothing Then
            qlstbx6.Items.Remove(qlstbx6.SelectedItem)
            qlstbx6.Items.Add(" ")
        ElseIf qlstbx7.SelectedItem IsNot Nothing Then
            qlstbx7.Items.Remove(qlstbx7.SelectedItem)
            qlstbx7.Items.Add(" ")
        ElseIf qlstbx8.SelectedItem IsNot Nothing Then
            qlstbx8.Items.Remove(qlstbx8.SelectedItem)
            qlstbx8.Items.Add(" ")
        ElseIf qlstbx9.SelectedItem IsNot Nothing Then
            qlstbx9.Items.Remove(qlstbx9.SelectedItem)
            qlstbx9.Items.Add(" ")
        ElseIf qlstbx10.SelectedItem IsNot Nothing Then
            qlstbx10.Items.Remove(qlstbx10.SelectedItem)
            qlstbx10.Items.Add(" ")
        ElseIf qlstbx11.SelectedItem IsNot Nothing Then
            qlstbx11.Items.Remove(qlstbx11.SelectedItem)
            qlstbx11.Items.Add(" ")
        ElseIf qlstbx12.SelectedItem IsNot Nothing Then
            qlstbx12.Items.Remove(qlstbx12.SelectedItem)
            qlstbx12.Items.Add(" ")
        ElseIf qlstbx13.SelectedItem IsNot Nothing Then
            qlstbx13.Items.Remove(qlstbx13.SelectedItem)
            qlstbx13.Items.Add(" ")
        ElseIf qlstbx14.SelectedItem IsNot Nothing Then
            qlstbx14.Items.Remove(qlstbx14.SelectedItem)
            qlstbx14.Items.Add(" ")
        ElseIf qlstbx15.SelectedItem IsNot Nothing Then
            qlstbx15.Items.Remove(qlstbx15.SelectedItem)
            qlstbx15.Items.Add(" ")
        ElseIf qlstbx16.SelectedItem IsNot Nothing Then
            qlstbx16.Items.Remove(qlstbx16.SelectedItem)
            qlstbx16.Items.Add(" ")
        ElseIf qlstbx17.SelectedItem IsNot Nothing Then
            qlstbx17.Items.Remove(qlstbx17.SelectedItem)
            qlstbx17.Items.Add(" ")
        ElseIf qlstbx18.SelectedItem IsNot Nothing Then
            qlstbx18.Items.Remove(qlstbx18.SelectedItem)
            qlstbx18.Items.Add(" ")
        ElseIf qlstbx19.SelectedItem IsNot Nothing Then
            qlstbx19.Items.Remove(qlstbx19.SelectedItem)
            qlstbx19.Items.Add(" ")
        End If
    End Sub
    Private Sub RemoveOne(lb As ListBox)
        ' Removes the selection from lb alone and then compacts all slots with Reorder; a Nothing
        ' lb returns before any change.
        If lb Is Nothing Then Return
        If lb.SelectedItem IsNot Nothing Then lb.Items.Remove(lb.SelectedItem)
        Reorder()
    End Sub
    Private Sub RemoveGeneral()
        ' Removes the selected item of every slot, so selections in several slots all go in one
        ' click, and Reorder then closes the gaps left behind.
        qlstbx0.Items.Remove(qlstbx0.SelectedItem)
        qlstbx1.Items.Remove(qlstbx1.SelectedItem)
        qlstbx2.Items.Remove(qlstbx2.SelectedItem)
        qlstbx3.Items.Remove(qlstbx3.SelectedItem)
        qlstbx4.Items.Remove(qlstbx4.SelectedItem)
        qlstbx5.Items.Remove(qlstbx5.SelectedItem)
        qlstbx6.Items.Remove(qlstbx6.SelectedItem)
        qlstbx7.Items.Remove(qlstbx7.SelectedItem)
        qlstbx8.Items.Remove(qlstbx8.SelectedItem)
        qlstbx9.Items.Remove(qlstbx9.SelectedItem)
        qlstbx10.Items.Remove(qlstbx10.SelectedItem)
        qlstbx11.Items.Remove(qlstbx11.SelectedItem)
        qlstbx12.Items.Remove(qlstbx12.SelectedItem)
        qlstbx13.Items.Remove(qlstbx13.SelectedItem)
        qlstbx14.Items.Remove(qlstbx14.SelectedItem)
        qlstbx15.Items.Remove(qlstbx15.SelectedItem)
        qlstbx16.Items.Remove(qlstbx16.SelectedItem)
        qlstbx17.Items.Remove(qlstbx17.SelectedItem)
        qlstbx18.Items.Remove(qlstbx18.SelectedItem)
        qlstbx19.Items.Remove(qlstbx19.SelectedItem)
        Reorder()
    End Sub

    Private Function FindInTo(fromCode As Object) As Boolean
        ' Checks slots in order and returns True at the first one whose items contain fromCode by
        ' object equality. When none matches, control reaches End Function and the Boolean default
        ' False is returned.
        If qlstbx0.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx1.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx2.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx3.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx4.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx5.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx6.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx7.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx8.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx9.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx10.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx11.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx12.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx13.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx14.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx15.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx16.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx17.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx18.Items.Contains(fromCode) = True Then
            Return True
        ElseIf qlstbx19.Items.Contains(fromCode) = True Then
            Return True
        End If
    End Function

    Private Sub Reorder()
        Dim cnt As Integer
        ' tmpCode has twenty elements, one per slot, and cnt is the next free index, so it
        ' advances only for slots that hold items.
        Dim tmpCode(19) As String

        cnt = 0
        If qlstbx0.Items.Count > 0 Then
            ' Each non-empty slot contributes its last non-null item as text at the next free
            ' index. A slot holding only the " " placeholder left by RemoveSpecific counts as
            ' non-empty, and its blank is carried along.
            FillArray(tmpCode(cnt), qlstbx0)
            cnt += 1
        End If

        If qlstbx1.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx1)
            cnt += 1
        End If

        If qlstbx2.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx2)
            cnt += 1
        End If

        If qlstbx3.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx3)
            cnt += 1
        End If

        If qlstbx4.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx4)
            cnt += 1
        End If

        If qlstbx5.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx5)
            cnt += 1
        End If

        If qlstbx6.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx6)
            cnt += 1
        End If

        If qlstbx7.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx7)
            cnt += 1
        End If

        If qlstbx8.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx8)
            cnt += 1
        End If

        If qlstbx9.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx9)
            cnt += 1
        End If

        If qlstbx10.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx10)
            cnt += 1
        End If

        If qlstbx11.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx11)
            cnt += 1
        End If

        If qlstbx12.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx12)
            cnt += 1
        End If

        If qlstbx13.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx13)
            cnt += 1
        End If

        If qlstbx14.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx14)
            cnt += 1
        End If

        If qlstbx15.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx15)
            cnt += 1
        End If

        If qlstbx16.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx16)
            cnt += 1
        End If

        If qlstbx17.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx17)
            cnt += 1
        End If

        If qlstbx18.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx18)
            cnt += 1
        End If

        If qlstbx19.Items.Count > 0 Then
            FillArray(tmpCode(cnt), qlstbx19)
            cnt += 1
        End If

        ' ClearTo runs between gathering and re-adding, and the re-add puts tmpCode(i) into slot
        ' i, so codes in slots 0, 3 and 7 end up in slots 0, 1 and 2. Unused tmpCode elements stay
        ' Nothing, and their slots get no item.
        ClearTo()

        If tmpCode(0) IsNot Nothing Then qlstbx0.Items.Add(tmpCode(0))
        If tmpCode(1) IsNot Nothing Then qlstbx1.Items.Add(tmpCode(1))
        If tmpCode(2) IsNot Nothing Then qlstbx2.Items.Add(tmpCode(2))
        If tmpCode(3) IsNot Nothing Then qlstbx3.Items.Add(tmpCode(3))
        If tmpCode(4) IsNot Nothing Then qlstbx4.Items.Add(tmpCode(4))
        If tmpCode(5) IsNot Nothing Then qlstbx5.Items.Add(tmpCode(5))
        If tmpCode(6) IsNot Nothing Then qlstbx6.Items.Add(tmpCode(6))
        If tmpCode(7) IsNot Nothing Then qlstbx7.Items.Add(tmpCode(7))
        If tmpCode(8) IsNot Nothing Then qlstbx8.Items.Add(tmpCode(8))
        If tmpCode(9) IsNot Nothing Then qlstbx9.Items.Add(tmpCode(9))
        If tmpCode(10) IsNot Nothing Then qlstbx10.Items.Add(tmpCode(10))
        If tmpCode(11) IsNot Nothing Then qlstbx11.Items.Add(tmpCode(11))
        If tmpCode(12) IsNot Nothing Then qlstbx12.Items.Add(tmpCode(12))
        If tmpCode(13) IsNot Nothing Then qlstbx13.Items.Add(tmpCode(13))
        If tmpCode(14) IsNot Nothing Then qlstbx14.Items.Add(tmpCode(14))
        If tmpCode(15) IsNot Nothing Then qlstbx15.Items.Add(tmpCode(15))
        If tmpCode(16) IsNot Nothing Then qlstbx16.Items.Add(tmpCode(16))
        If tmpCode(17) IsNot Nothing Then qlstbx17.Items.Add(tmpCode(17))
        If tmpCode(18) IsNot Nothing Then qlstbx18.Items.Add(tmpCode(18))
        If tmpCode(19) IsNot Nothing Then qlstbx19.Items.Add(tmpCode(19))

    End Sub

    Private Sub SortByAlpha()

        ' tmpCode(cnt) declares cnt + 1 elements, one more than the item count, so the last stays
        ' Nothing. Array.Sort orders Nothing before any string, so it sits first after sorting, or
        ' last after a reverse, and the re-add loop skips it.
        Dim cnt As Integer = qlstBxFrom.Items.Count
        Dim tmpCode(cnt) As String  'cnt tends to be number to add to total count which includes 
        Dim c As Integer = 0 'counter use, when cnt is for reset
        Dim it As Object

        For Each it In qlstBxFrom.Items
            tmpCode(c) = it.ToString
            c = c + 1
        Next
        ' Array.Sort on strings uses the default string comparison, which follows the current
        ' culture rather than ordinal order.
        Array.Sort(tmpCode)

        ' booSortByCode flips on each call: when False the list stays ascending and the flag
        ' becomes True, and when True it is reversed to descending and the flag becomes False, so
        ' repeated clicks alternate. Clearing booSortByDesc makes the next description sort start
        ' without a reverse.
        booSortByDesc = False
        If booSortByCode = True Then
            Array.Reverse(tmpCode)
            booSortByCode = False
        Else
            booSortByCode = True
        End If

        ' The list is rebuilt from the ToString text of each item, so any non-string items come
        ' back as plain strings.
        qlstBxFrom.Items.Clear()
        For c = 0 To cnt
            If tmpCode(c) IsNot Nothing Then qlstBxFrom.Items.Add(tmpCode(c))
        Next

    End Sub

    Private Sub SortByDesc()

        ' The array is sized to exactly the item count, so no Nothing element is created; an empty
        ' list gives cnt = -1, an empty array and loops that never run.
        Dim cnt As Integer = qlstBxFrom.Items.Count - 1
        Dim tmpCode(cnt) As String  'cnt tends to be number to add to total count which includes 

        Dim c As Integer = 0 'counter use, when cnt is for reset

        For Each it As Object In qlstBxFrom.Items
            tmpCode(c) = it.ToString
            c = c + 1
        Next

        Dim oComparer As New MasterFileDescComparer 'added for comma , instead of - in comparison

        ' Ordering comes wholly from MasterFileDescComparer, and because Array.Sort is not stable,
        ' entries that the comparer ranks equal may come out in any order.
        Array.Sort(tmpCode, oComparer) 'no reverse option on array.sort with another array

        ' Mirrors the SortByAlpha toggle using booSortByDesc: the first call keeps the comparer's
        ' order, and the next reverses it. Clearing booSortByCode makes the next code sort start
        ' ascending.
        booSortByCode = False
        If booSortByDesc = True Then
            Array.Reverse(tmpCode)
            booSortByDesc = False
        Else
            booSortByDesc = True
        End If

        qlstBxFrom.Items.Clear()
        For c = 0 To cnt
            If tmpCode(c) IsNot Nothing Then
                qlstBxFrom.Items.Add(tmpCode(c))
                ' The list is repainted after each add so the screen updates while the list
                ' refills.
                qlstBxFrom.Refresh()
            End If
        Next c

    End Sub

    Private Sub tlStrpBttnCancel_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnCancel.Click, tlStrpMnItmClose.Click
        ' Closes without calling Submit, so in this file only the Return button or menu item
        ' submits.
        Me.Close()
    End Sub

    Private Sub tlStrpBttnClear_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpMnItmClear.Click, tlStrpBttnClear.Click
        ' Runs the same ClearTo that Reorder calls between gathering and re-adding the slot codes.
        ClearTo()
    End Sub

    Private Sub tlStrpBttnSortByAlpha_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnSortByAlpha.Click, tlStrpMnItmSortByAlpha.Click
        SortByAlpha()
    End Sub

    Private Sub tsbSortbyDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSortbyDesc.Click, tlStrpMnItmSortByDesc.Click
        SortByDesc()
    End Sub


    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click, tlStrpMnItmPrtScreen.Click
        ' Both the toolbar button and the menu item send this whole form to
        ' TELTANORFormPrinter.PrintForm.
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnReturn.Click, tlStrpMnItmReturn.Click
        ' Both the toolbar button and the menu item end in Submit, which is the only submitting
        ' path among these handlers.
        Submit()
    End Sub

End Class
