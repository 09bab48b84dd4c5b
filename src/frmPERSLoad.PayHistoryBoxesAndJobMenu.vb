' Shows up to 25 lines of load pay history in numbered text boxes, and handles three menu actions
' on the form. PopulateBoxes first blanks every box through ClearBoxes, then copies array elements
' into boxes in order. The File menu hands the recent-jobs item to EntryPoint each time it drops
' down. The recent-jobs item refreshes frmRecentJobs's grid before showing it. The job-script item
' shows EntryPoint's job script form.
Partial Class frmPERSLoad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Element i goes into box number i+1, and each box is guarded by a length check, so short
    ''' arrays never index out of range. For example, three records fill boxes 01 to 03 and leave 04
    ''' to 25 blank.
    ''' </summary>
    Private Sub PopulateBoxes(ByVal LoadHistoryRecords() As String)
        ' Clearing first means boxes past the new array's length are blank rather than keeping
        ' text from an earlier call.
        ClearBoxes()

        ' A Nothing array leaves all 25 boxes empty after the clear above.
        If LoadHistoryRecords IsNot Nothing Then
            If LoadHistoryRecords.Length >= 1 Then
                qtbPayHist01.Text = LoadHistoryRecords(0)
            End If

            If LoadHistoryRecords.Length >= 2 Then
                qtbPayHist02.Text = LoadHistoryRecords(1)
            End If

            If LoadHistoryRecords.Length >= 3 Then
                qtbPayHist03.Text = LoadHistoryRecords(2)
            End If

            If LoadHistoryRecords.Length >= 4 Then
                qtbPayHist04.Text = LoadHistoryRecords(3)
            End If

            If LoadHistoryRecords.Length >= 5 Then
                qtbPayHist05.Text = LoadHistoryRecords(4)
            End If

            If LoadHistoryRecords.Length >= 6 Then
                qtbPayHist06.Text = LoadHistoryRecords(5)
            End If

            If LoadHistoryRecords.Length >= 7 Then
                qtbPayHist07.Text = LoadHistoryRecords(6)
            End If

            If LoadHistoryRecords.Length >= 8 Then
                qtbPayHist08.Text = LoadHistoryRecords(7)
            End If

            If LoadHistoryRecords.Length >= 9 Then
                qtbPayHist09.Text = LoadHistoryRecords(8)
            End If

            If LoadHistoryRecords.Length >= 10 Then
                qtbPayHist10.Text = LoadHistoryRecords(9)
            End If

            If LoadHistoryRecords.Length >= 11 Then
                qtbPayHist11.Text = LoadHistoryRecords(10)
            End If

            If LoadHistoryRecords.Length >= 12 Then
                qtbPayHist12.Text = LoadHistoryRecords(11)
            End If

            If LoadHistoryRecords.Length >= 13 Then
                qtbPayHist13.Text = LoadHistoryRecords(12)
            End If

            If LoadHistoryRecords.Length >= 14 Then
                qtbPayHist14.Text = LoadHistoryRecords(13)
            End If

            If LoadHistoryRecords.Length >= 15 Then
                qtbPayHist15.Text = LoadHistoryRecords(14)
            End If

            If LoadHistoryRecords.Length >= 16 Then
                qtbPayHist16.Text = LoadHistoryRecords(15)
            End If

            If LoadHistoryRecords.Length >= 17 Then
                qtbPayHist17.Text = LoadHistoryRecords(16)
            End If

            If LoadHistoryRecords.Length >= 18 Then
                qtbPayHist18.Text = LoadHistoryRecords(17)
            End If

            If LoadHistoryRecords.Length >= 19 Then
                qtbPayHist19.Text = LoadHistoryRecords(18)
            End If

            If LoadHistoryRecords.Length >= 20 Then
                qtbPayHist20.Text = LoadHistoryRecords(19)
            End If

            If LoadHistoryRecords.Length >= 21 Then
                qtbPayHist21.Text = LoadHistoryRecords(20)
            End If

            If LoadHistoryRecords.Length >= 22 Then
                qtbPayHist22.Text = LoadHistoryRecords(21)
            End If

            If LoadHistoryRecords.Length >= 23 Then
                qtbPayHist23.Text = LoadHistoryRecords(22)
            End If

            If LoadHistoryRecords.Length >= 24 Then
                qtbPayHist24.Text = LoadHistoryRecords(23)
            End If

            ' Box 25 is the last one, so any elements from index 25 onward are not shown.
            If LoadHistoryRecords.Length >= 25 Then
                qtbPayHist25.Text = LoadHistoryRecords(24)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets all 25 pay-history boxes to an empty string. PopulateBoxes calls this before filling
    ''' them.
    ''' </summary>
    Private Sub ClearBoxes()
        qtbPayHist01.Text = ""
        qtbPayHist02.Text = ""
        qtbPayHist03.Text = ""
        qtbPayHist04.Text = ""
        qtbPayHist05.Text = ""
        qtbPayHist06.Text = ""
        qtbPayHist07.Text = ""
        qtbPayHist08.Text = ""
        qtbPayHist09.Text = ""
        qtbPayHist10.Text = ""
        qtbPayHist11.Text = ""
        qtbPayHist12.Text = ""
        qtbPayHist13.Text = ""
        qtbPayHist14.Text = ""
        qtbPayHist15.Text = ""
        qtbPayHist16.Text = ""
        qtbPayHist17.Text = ""
        qtbPayHist18.Text = ""
        qtbPayHist19.Text = ""
        qtbPayHist20.Text = ""
        qtbPayHist21.Text = ""
        qtbPayHist22.Text = ""
        qtbPayHist23.Text = ""
        qtbPayHist24.Text = ""
        qtbPayHist25.Text = ""
    End Sub

    ''' <summary>
    ''' Any exception raised while showing the form is reported in a message box instead of leaving
    ''' the click handler.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            EntryPoint.JobScriptForm.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs each time the File menu is about to drop down, so EntryPoint sets tsmRecentJobs's state
    ''' just before the user can see it.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is updated before Show, so the form displays refreshed rows rather than
        ' whatever it held from an earlier opening.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
End Class
