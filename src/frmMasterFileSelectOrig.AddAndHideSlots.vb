' Moves codes selected in qlstBxFrom into a fixed bank of target list boxes, qlstbx0 to qlstbx19,
' each used as a single slot. The Add button handler picks one placement rule per click from the
' shared strMFType and the per-instance strCallingForm. AddToLevel overwrites a selected or
' placeholder slot among the first ten, while AddTo appends to the first empty slot among the
' first _itemCount. AddItem5 and AddItem10 seed the single-space placeholders that AddToLevel's
' fallback looks for, and ClearTo empties every slot, so seeding must come after any clearing for
' that fallback to find a target. Each HideListBoxes routine hides every slot from a given number
' up to 19.
Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound on how many slots AddTo may fill, counting from qlstbx0. A value of 0 or less
    ''' lets AddTo add nothing, and values above 20 act as 20 because only twenty slots are tested.
    ''' </summary>
    Private _itemCount%
    ''' <summary>
    ''' Code of the calling form, compared against fixed lists in the Add handler to choose between
    ''' AddToLevel and AddTo.
    ''' </summary>
    Private strCallingForm$
    ''' <summary>
    ''' Shared, so one value is held for all instances of this form. It selects which list of
    ''' calling-form codes the Add handler consults.
    ''' </summary>
    Private Shared strMFType$

    ''' <summary>
    ''' The placement routine is chosen once per click and then applied to every selected source
    ''' item. For example, strMFType "level code" with strCallingForm "bm0800" uses AddToLevel,
    ''' while "plan code" with "bm0800" falls to AddTo, because the plan list names bm0810 and
    ''' bm0830 but not bm0800.
    ''' </summary>
    Private Sub qbttnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' With no source selection nothing is placed, and the status line asks for a selection
        ' instead.
        If qlstBxFrom.SelectedItems.Count = 0 Then
            DisplayStatus("Please select items")
            Exit Sub
        End If

        Select Case strMFType
            Case "plan code", "plan range", "plan code from", "plan code new", "plan code add"
                Select Case strCallingForm
                    Case "bm0200", "bm0210", "bm0220", "bm0230", "bm0240", "bm0260", "bm0270", "bm0810", "bm0830",
                         "bm0850", "bm0920", "bmi010", "bmi100"

                        For Each item In qlstBxFrom.SelectedItems
                            AddToLevel(item)
                            ' Clearing the status after each replacement removes any earlier
                            ' prompt. Only the AddToLevel paths do this.
                            DisplayStatus("")
                        Next
                    Case Else

                        For Each item In qlstBxFrom.SelectedItems
                            AddTo(item)
                        Next
                End Select
            Case "level code", "package level code"
                Select Case strCallingForm
                    Case "bm0200", "bm0210", "bm0220", "bm0230", "bm0240", "bm0260", "bm0270", "bm0800", "bm0850",
                         "bm0920",
                         "bmi010", "bmi100"
                        For Each item In qlstBxFrom.SelectedItems
                            AddToLevel(item)
                            DisplayStatus("")
                        Next
                    Case Else

                        For Each item In qlstBxFrom.SelectedItems
                            AddTo(item)
                        Next
                End Select
            ' Package codes use a shorter list of calling forms for replacement than the plan and
            ' level types.
            Case "package code"
                Select Case strCallingForm
                    Case "bm0230", "bm0800", "bm0850", "bmi010"
                        For Each item In qlstBxFrom.SelectedItems
                            AddToLevel(item)
                            DisplayStatus("")
                        Next
                    Case Else
                        For Each item In qlstBxFrom.SelectedItems
                            AddTo(item)
                        Next
                End Select

            ' Any other master-file type, including an empty one, always appends through AddTo.
            Case Else

                For Each Item In qlstBxFrom.SelectedItems
                    AddTo(Item)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Places fromCode in one of the first ten slots by replacing that slot's first item. A slot
    ''' that has a selection wins, checked from qlstbx0 upward. Failing that, the first slot whose
    ''' first item is the single-space placeholder is used. If neither exists, the code is dropped
    ''' without any message. Unlike AddTo, no duplicate check is made here.
    ''' </summary>
    Private Sub AddToLevel(fromCode)
        If qlstbx0.SelectedItem IsNot Nothing Then
            ' Remove takes out the first matching item and Add appends, so a slot that held one
            ' item ends up holding only fromCode.
            qlstbx0.Items.Remove(qlstbx0.Items.Item(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf qlstbx1.SelectedItem IsNot Nothing Then
            qlstbx1.Items.Remove(qlstbx1.Items.Item(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf qlstbx2.SelectedItem IsNot Nothing Then
            qlstbx2.Items.Remove(qlstbx2.Items.Item(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf qlstbx3.SelectedItem IsNot Nothing Then
            qlstbx3.Items.Remove(qlstbx3.Items.Item(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf qlstbx4.SelectedItem IsNot Nothing Then
            qlstbx4.Items.Remove(qlstbx4.Items.Item(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf qlstbx5.SelectedItem IsNot Nothing Then
            qlstbx5.Items.Remove(qlstbx5.Items.Item(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf qlstbx6.SelectedItem IsNot Nothing Then
            qlstbx6.Items.Remove(qlstbx6.Items.Item(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf qlstbx7.SelectedItem IsNot Nothing Then
            qlstbx7.Items.Remove(qlstbx7.Items.Item(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf qlstbx8.SelectedItem IsNot Nothing Then
            qlstbx8.Items.Remove(qlstbx8.Items.Item(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf qlstbx9.SelectedItem IsNot Nothing Then
            qlstbx9.Items.Remove(qlstbx9.Items.Item(0))
            qlstbx9.Items.Add(fromCode)
        ElseIf qlstbx0.Items.Count > 0 AndAlso qlstbx0.Items(0).ToString() = " " Then
            qlstbx0.Items.Remove(qlstbx0.Items.Item(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf qlstbx1.Items.Count > 0 AndAlso qlstbx1.Items(0).ToString() = " " Then
            qlstbx1.Items.Remove(qlstbx1.Items.Item(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf qlstbx2.Items.Count > 0 AndAlso qlstbx2.Items(0).ToString() = " " Then
            qlstbx2.Items.Remove(qlstbx2.Items.Item(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf qlstbx3.Items.Count > 0 AndAlso qlstbx3.Items(0).ToString() = " " Then
            qlstbx3.Items.Remove(qlstbx3.Items.Item(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf qlstbx4.Items.Count > 0 AndAlso qlstbx4.Items(0).ToString() = " " Then
            qlstbx4.Items.Remove(qlstbx4.Items.Item(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf qlstbx5.Items.Count > 0 AndAlso qlstbx5.Items(0).ToString() = " " Then
            qlstbx5.Items.Remove(qlstbx5.Items.Item(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf qlstbx6.Items.Count > 0 AndAlso qlstbx6.Items(0).ToString() = " " Then
            qlstbx6.Items.Remove(qlstbx6.Items.Item(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf qlstbx7.Items.Count > 0 AndAlso qlstbx7.Items(0).ToString() = " " Then
            qlstbx7.Items.Remove(qlstbx7.Items.Item(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf qlstbx8.Items.Count > 0 AndAlso qlstbx8.Items(0).ToString() = " " Then
            qlstbx8.Items.Remove(qlstbx8.Items.Item(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf qlstbx9.Items.Count > 0 AndAlso qlstbx9.Items(0).ToString() = " " Then
            qlstbx9.Items.Remove(qlstbx9.Items.Item(0))
            qlstbx9.Items.Add(fromCode)
        End If
    End Sub

    ''' <summary>
    ''' Appends fromCode to the first empty slot whose number is below _itemCount, unless FindInTo
    ''' returns True. For example, with _itemCount 3 and qlstbx0 and qlstbx1 filled, the code goes
    ''' to qlstbx2; if all three are filled, it is dropped. Slots 10 to 19 can be filled here but
    ''' not through AddToLevel.
    ''' </summary>
    Private Sub AddTo(fromCode)
        If Not FindInTo(fromCode) Then
            ' Each test requires the slot to be completely empty, so a slot holding a placeholder
            ' is skipped rather than overwritten.
            If _itemCount > 0 AndAlso qlstbx0.Items.Count = 0 Then
                qlstbx0.Items.Add(fromCode)
            ElseIf _itemCount > 1 AndAlso qlstbx1.Items.Count = 0 Then
                qlstbx1.Items.Add(fromCode)
            ElseIf _itemCount > 2 AndAlso qlstbx2.Items.Count = 0 Then
                qlstbx2.Items.Add(fromCode)
            ElseIf _itemCount > 3 AndAlso qlstbx3.Items.Count = 0 Then
                qlstbx3.Items.Add(fromCode)
            ElseIf _itemCount > 4 AndAlso qlstbx4.Items.Count = 0 Then
                qlstbx4.Items.Add(fromCode)
            ElseIf _itemCount > 5 AndAlso qlstbx5.Items.Count = 0 Then
                qlstbx5.Items.Add(fromCode)
            ElseIf _itemCount > 6 AndAlso qlstbx6.Items.Count = 0 Then
                qlstbx6.Items.Add(fromCode)
            ElseIf _itemCount > 7 AndAlso qlstbx7.Items.Count = 0 Then
                qlstbx7.Items.Add(fromCode)
            ElseIf _itemCount > 8 AndAlso qlstbx8.Items.Count = 0 Then
                qlstbx8.Items.Add(fromCode)
            ElseIf _itemCount > 9 AndAlso qlstbx9.Items.Count = 0 Then
                qlstbx9.Items.Add(fromCode)
            ElseIf _itemCount > 10 AndAlso qlstbx10.Items.Count = 0 Then
                qlstbx10.Items.Add(fromCode)
            ElseIf _itemCount > 11 AndAlso qlstbx11.Items.Count = 0 Then
                qlstbx11.Items.Add(fromCode)
            ElseIf _itemCount > 12 AndAlso qlstbx12.Items.Count = 0 Then
                qlstbx12.Items.Add(fromCode)
            ElseIf _itemCount > 13 AndAlso qlstbx13.Items.Count = 0 Then
                qlstbx13.Items.Add(fromCode)
            ElseIf _itemCount > 14 AndAlso qlstbx14.Items.Count = 0 Then
                qlstbx14.Items.Add(fromCode)
            ElseIf _itemCount > 15 AndAlso qlstbx15.Items.Count = 0 Then
                qlstbx15.Items.Add(fromCode)
            ElseIf _itemCount > 16 AndAlso qlstbx16.Items.Count = 0 Then
                qlstbx16.Items.Add(fromCode)
            ElseIf _itemCount > 17 AndAlso qlstbx17.Items.Count = 0 Then
                qlstbx17.Items.Add(fromCode)
            ElseIf _itemCount > 18 AndAlso qlstbx18.Items.Count = 0 Then
                qlstbx18.Items.Add(fromCode)
            ElseIf _itemCount > 19 AndAlso qlstbx19.Items.Count = 0 Then
                qlstbx19.Items.Add(fromCode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the first item of the slot numbered by index, which must be 0 to 9; any other index
    ''' does nothing. The target slot must already hold an item, because reading Items.Item(0) from
    ''' an empty list raises ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub AddToPlan(fromCode As Object, index%)
        If index = 0 Then
            qlstbx0.Items.Remove(qlstbx0.Items.Item(0))
            qlstbx0.Items.Add(fromCode)
        ElseIf index = 1 Then
            qlstbx1.Items.Remove(qlstbx1.Items.Item(0))
            qlstbx1.Items.Add(fromCode)
        ElseIf index = 2 Then
            qlstbx2.Items.Remove(qlstbx2.Items.Item(0))
            qlstbx2.Items.Add(fromCode)
        ElseIf index = 3 Then
            qlstbx3.Items.Remove(qlstbx3.Items.Item(0))
            qlstbx3.Items.Add(fromCode)
        ElseIf index = 4 Then
            qlstbx4.Items.Remove(qlstbx4.Items.Item(0))
            qlstbx4.Items.Add(fromCode)
        ElseIf index = 5 Then
            qlstbx5.Items.Remove(qlstbx5.Items.Item(0))
            qlstbx5.Items.Add(fromCode)
        ElseIf index = 6 Then
            qlstbx6.Items.Remove(qlstbx6.Items.Item(0))
            qlstbx6.Items.Add(fromCode)
        ElseIf index = 7 Then
            qlstbx7.Items.Remove(qlstbx7.Items.Item(0))
            qlstbx7.Items.Add(fromCode)
        ElseIf index = 8 Then
            qlstbx8.Items.Remove(qlstbx8.Items.Item(0))
            qlstbx8.Items.Add(fromCode)
        ElseIf index = 9 Then
            qlstbx9.Items.Remove(qlstbx9.Items.Item(0))
            qlstbx9.Items.Add(fromCode)
        End If
    End Sub

    ''' <summary>
    ''' Seeds placeholders into slots 0 to 4 only, so AddToLevel's fallback can fill at most those
    ''' five.
    ''' </summary>
    Private Sub AddItem5()
        qlstbx0.Items.Add(" ")
        qlstbx1.Items.Add(" ")
        qlstbx2.Items.Add(" ")
        qlstbx3.Items.Add(" ")
        qlstbx4.Items.Add(" ")
    End Sub

    ''' <summary>
    ''' Seeds placeholders into all ten slots AddToLevel can target. Each call appends, so calling
    ''' it twice leaves two placeholders per slot, and a replacement swaps only the first of them.
    ''' </summary>
    Private Sub AddItem10()
        qlstbx0.Items.Add(" ")
        qlstbx1.Items.Add(" ")
        qlstbx2.Items.Add(" ")
        qlstbx3.Items.Add(" ")
        qlstbx4.Items.Add(" ")
        qlstbx5.Items.Add(" ")
        qlstbx6.Items.Add(" ")
        qlstbx7.Items.Add(" ")
        qlstbx8.Items.Add(" ")
        qlstbx9.Items.Add(" ")
    End Sub

    ''' <summary>
    ''' Empties all twenty slots, placeholders included, so AddTo then treats every slot up to
    ''' _itemCount as free.
    ''' </summary>
    Private Sub ClearTo()
        qlstbx0.Items.Clear()
        qlstbx1.Items.Clear()
        qlstbx2.Items.Clear()
        qlstbx3.Items.Clear()
        qlstbx4.Items.Clear()
        qlstbx5.Items.Clear()
        qlstbx6.Items.Clear()
        qlstbx7.Items.Clear()
        qlstbx8.Items.Clear()
        qlstbx9.Items.Clear()
        qlstbx10.Items.Clear()
        qlstbx11.Items.Clear()
        qlstbx12.Items.Clear()
        qlstbx13.Items.Clear()
        qlstbx14.Items.Clear()
        qlstbx15.Items.Clear()
        qlstbx16.Items.Clear()
        qlstbx17.Items.Clear()
        qlstbx18.Items.Clear()
        qlstbx19.Items.Clear()
    End Sub

    ''' <summary>
    ''' Hides slots 2 to 19 and leaves qlstbx0 and qlstbx1 as they were. In each HideListBoxes name,
    ''' the number is the first slot hidden. None of these routines makes a slot visible again.
    ''' </summary>
    Private Sub HideListBoxes2()
        qlstbx2.Visible = False
        qlstbx3.Visible = False
        qlstbx4.Visible = False
        qlstbx5.Visible = False
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False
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
    ''' Hides every slot except qlstbx0.
    ''' </summary>
    Private Sub HideListBoxes1()
        qlstbx1.Visible = False
        qlstbx2.Visible = False
        qlstbx3.Visible = False
        qlstbx4.Visible = False
        qlstbx5.Visible = False
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False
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
    ''' Leaves qlstbx0 to qlstbx4 untouched, the same five slots that AddItem5 seeds.
    ''' </summary>
    Private Sub HideListBoxes5()
        qlstbx5.Visible = False
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False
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
    ''' Leaves six slots, qlstbx0 to qlstbx5, as they were.
    ''' </summary>
    Private Sub HideListBoxes6()
        qlstbx6.Visible = False
        qlstbx7.Visible = False
        qlstbx8.Visible = False
        qlstbx9.Visible = False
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
    ''' Leaves eight slots, qlstbx0 to qlstbx7, as they were.
    ''' </summary>
    Private Sub HideListBoxes8()
        qlstbx8.Visible = False
        qlstbx9.Visible = False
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
    ''' Leaves nine slots as they were, one fewer than the ten that AddItem10 seeds and AddToLevel
    ''' targets.
    ''' </summary>
    Private Sub HideListBoxes9()
        qlstbx9.Visible = False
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
End Class
