Imports SolteZa

''' <summary>The code pickers on the report panels open frmMasterFileSelectOrig and return its codes; the numbered grid.</summary>
Public Class PickerTests

    ''' <summary>Clicks the picker button and runs act on the code picker (modal) it opens, once it lists its codes; a failure in act closes it.</summary>
    Friend Shared Sub Pick(ByVal button As Button, ByVal act As Action(Of frmMasterFileSelectOrig))
        Dim failure As Exception = Nothing
        ' After ten seconds the handler stops waiting for codes, so act still runs on a picker
        ' whose list stays empty and its assertions report that, instead of the test hanging.
        Dim limit As Date = Now.AddSeconds(10)
        ' A Windows Forms timer ticks on the UI thread, and it keeps ticking inside the modal loop
        ' that the button click starts, so act can drive the picker while PerformClick has not yet
        ' returned.
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As frmMasterFileSelectOrig = Application.OpenForms.OfType(Of frmMasterFileSelectOrig)().FirstOrDefault(Function(x) x.Visible)
                               ' Each tick returns early until a visible picker exists and lists
                               ' codes, or until the deadline has passed.
                               If f Is Nothing OrElse (f.qlstBxFrom.Items.Count = 0 AndAlso Now < limit) Then Return
                               ' Stopping before act makes act run once, even if act itself pumps
                               ' messages and lets the timer tick again.
                               t.Stop()
                               Try
                                   act(f)
                               Catch ex As Exception
                                   ' An exception thrown in a tick would be raised inside the
                                   ' modal loop, so it is kept here and rethrown once the click
                                   ' returns.
                                   failure = ex
                                   ' Closing the picker ends its modal loop, so PerformClick
                                   ' returns and the failure can be rethrown.
                                   f.Close()
                               End Try
                           End Sub
        t.Start()
        button.PerformClick()
        ' If the click opened no modal picker, PerformClick returns at once, and this stop means
        ' act never runs.
        t.Stop()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Selects the listed codes (by their first characters) and adds them.</summary>
    Friend Shared Sub Add(ByVal f As frmMasterFileSelectOrig, ByVal ParamArray codes() As String)
        ' Clearing first means only the given codes are added. Matching is by prefix, so "01"
        ' selects an item such as "01 - ...".
        f.qlstBxFrom.ClearSelected()
        For i As Integer = 0 To f.qlstBxFrom.Items.Count - 1
            If codes.Any(Function(c) CStr(f.qlstBxFrom.Items(i)).StartsWith(c)) Then f.qlstBxFrom.SetSelected(i, True)
        Next
        f.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub PayCodePickerAddsRemovesSortsReturnsAndCancels()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmReport = CType(ProgramHost.OpenNode("RTSMAF"), frmReport)
                             Application.DoEvents()
                             Dim pc As ucPayCodes = frm.RTSMAF.UcPayCodes1
                             ' The preset "02" is what the picker's selected list shows first, as
                             ' "02 - OVERTIME" plus trailing padding.
                             pc.SetValues({"02"})
                             Dim byName As String = ""
                             Pick(pc.btnPayCodeSelections, Sub(f)
                                 Assert.Equal("Pay Code Selection", f.Text)
                                 Assert.Equal("02 - OVERTIME", CStr(f.qlstbx0.Items(0)).TrimEnd)
                                 f.tlStrpBttnSortbyDesc.PerformClick()
                                 ' The first two characters of each listed item, in order after
                                 ' the description sort, are expected to read "02|01|03".
                                 byName = String.Join("|", f.qlstBxFrom.Items.Cast(Of String).Select(Function(s) Strings.Left(s, 2)))
                                 Add(f, "01", "03")
                                 ' Removing the preset 02 leaves 01 and 03 as the selection that
                                 ' Return hands back.
                                 f.qlstbx0.SelectedIndex = 0
                                 f.btnRemove.PerformClick()
                                 f.tlStrpBttnReturn.PerformClick()
                             End Sub)
                             Assert.Equal("02|01|03", byName)
                             ' GetValues gives five slots, and the unused ones hold two spaces.
                             Assert.Equal({"01", "03", "  ", "  ", "  "}, pc.GetValues())
                             ' Cancel must discard the added 02, so the values stay as the earlier
                             ' Return left them.
                             Pick(pc.btnPayCodeSelections, Sub(f)
                                 Add(f, "02")
                                 f.tlStrpBttnCancel.PerformClick()
                             End Sub)
                             Assert.Equal({"01", "03", "  ", "  ", "  "}, pc.GetValues())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PayTypeAndPaySchedulePickersReturnServerCodes()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.OpenNode("RCA900")
                             Application.DoEvents()
                             Dim uc As ucRCA900 = EntryPoint._RCA900form.RCA900
                             Pick(uc.UcPayType1.btnPayTypeSelections, Sub(f)
                                 Add(f, "OT")
                                 f.tlStrpBttnReturn.PerformClick()
                             End Sub)
                             ' The returned pay type is padded to four characters.
                             Assert.Equal("OT  ", uc.UcPayType1.GetValues()(0))
                             Pick(uc.UcPaySchedule1.btnPayScheduleSelections, Sub(f)
                                 Assert.Equal(3, f.qlstBxFrom.Items.Count)
                                 Add(f, "SEMI01")
                                 f.tlStrpBttnReturn.PerformClick()
                             End Sub)
                             Assert.Equal("SEMI01", uc.UcPaySchedule1.GetValues()(0))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub CommentTypePickerReturnsTheServersCommentTypes()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.OpenNode("RCA810")
                             Application.DoEvents()
                             Dim ct As ucCommentTypes = EntryPoint._RCA810form.RCA810.UcCommentTypes1
                             Pick(ct.btnCommentTypeSelections, Sub(f)
                                 Assert.Equal(4, f.qlstBxFrom.Items.Count)
                                 Add(f, "SV", "GN")
                                 f.tlStrpBttnReturn.PerformClick()
                             End Sub)
                             ' GetValuesAsString joins the codes. "GNSV" shows they come back in
                             ' the picker's list order, not in the order passed to Add.
                             Assert.Equal("GNSV", Strings.Left(ct.GetValuesAsString(), 4))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub NumberedGridWidensItsRowHeadersForTheRowNumbers()
        ProgramHost.OnUI(Sub()
                             Using frm As New Form, grid As New uctlTELTANORNetGridNumbered
                                 grid.Dock = DockStyle.Fill
                                 grid.ColumnCount = 1
                                 ' A starting width of 4 is far below the bound checked later, so
                                 ' passing the assertion shows the grid widened its row headers
                                 ' itself.
                                 grid.RowHeadersWidth = 4
                                 frm.Controls.Add(grid)
                                 frm.Show()
                                 ' With 120 rows the row numbers reach three digits.
                                 grid.Rows.Add(120)
                                 grid.Refresh()
                                 Application.DoEvents()
                                 Using g As System.Drawing.Graphics = grid.CreateGraphics()
                                     ' The lower bound is the width of a three-digit number in the
                                     ' grid's font plus 20 pixels.
                                     Assert.True(grid.RowHeadersWidth >= CInt(g.MeasureString("001", grid.Font).Width + 20))
                                 End Using
                             End Using
                         End Sub)
    End Sub

End Class
