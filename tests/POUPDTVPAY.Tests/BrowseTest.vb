''' <summary>
''' Drives the voucher screen's browsing commands against the seeded data. In that data, branch 1
''' holds 000001 (Alpha Traders, INV1) and 000002 (Beta Supplies, INV3), and branch 2's last
''' voucher, 000002, is cancelled. Each test calls Start so the screen opens on the branch's last
''' voucher, then clicks toolbar items and checks the fields and grid. A dialog that a click opens
''' must be queued with Answer before the click, because the modal dialog holds the click until its
''' timer answers it.
''' </summary>
Public Class BrowseTest
    Inherits ScreenTestBase

    <Fact>
    Public Sub PreviousAndNextMoveThroughTheBranchAndStopAtTheEnds()
        Start()
        ' Start leaves 000002 on screen, so one Prev reaches 000001, whose only line is INV1.
        Screen.cmdPrev.PerformClick()
        Assert.Equal("000001", Screen.vochno.Text)
        Assert.Equal("Alpha Traders", Screen.vendname.Text)
        Assert.Equal({"INV1"}, Column("invno"))
        ' A second Prev on the first voucher must keep 000001 rather than wrap or clear.
        Screen.cmdPrev.PerformClick()
        Assert.Equal("000001", Screen.vochno.Text)
        Screen.cmdNext.PerformClick()
        Assert.Equal("000002", Screen.vochno.Text)
        ' Next past the last voucher likewise stays on 000002 and keeps its INV3 line.
        Screen.cmdNext.PerformClick()
        Assert.Equal("000002", Screen.vochno.Text)
        Assert.Equal({"INV3"}, Column("invno"))
    End Sub

    <Fact>
    Public Sub FindLoadsThePickedVoucherAndAClosedListLeavesIt()
        Start()
        ' The loaded voucher's paid total is its single 2000 line.
        Answer(Pick("000001"))
        Screen.cmdFind.PerformClick()
        Assert.Equal("000001", Screen.vochno.Text)
        Assert.Equal("2000", Screen.paidamnt.Text)
        ' Closing the list without a choice leaves the shown voucher as it was, and both lists are
        ' titled Select vochno.
        Answer(Pick(Nothing))
        Screen.cmdFind.PerformClick()
        Assert.Equal("000001", Screen.vochno.Text)
        Assert.Equal({"Select vochno", "Select vochno"}, Messages)
    End Sub

    <Fact>
    Public Sub SwitchBranchLoadsThePickedBranchsLastVoucherButNotWhileEditing()
        Start()
        Answer(Pick("2"))
        Screen.cmdSwBranch.PerformClick()
        Assert.Equal("2", Screen.brancode.Text)
        Assert.Equal("000002", Screen.vochno.Text)
        ' Branch 2's last voucher is its cancelled 000002, so the cancel mark shows.
        Assert.True(Screen.isCancel.Visible)
        ' While in New, the switch opens no list: DoEvents lets the pending Answer timer tick, and
        ' Messages still holding one title shows no dialog appeared.
        Screen.cmdNew.PerformClick()
        Answer(Pick("1"))
        Screen.cmdSwBranch.PerformClick()
        Application.DoEvents()
        Assert.Equal("2", Screen.brancode.Text)
        Assert.Single(Messages)
    End Sub

    <Fact>
    Public Sub UndoLeavesNewOrEditForTheSavedVoucher()
        Start()
        ' Undo must bring back the saved 9500 over the typed 1 and lock the grid again.
        Screen.cmdEdt.PerformClick()
        Assert.False(Screen.DataGridView1.ReadOnly)
        Screen.cheqamnt.Text = "1"
        Screen.cmdRev.PerformClick()
        Assert.Equal(9500, Val(Screen.cheqamnt.Text))
        Assert.True(Screen.DataGridView1.ReadOnly)
        Screen.cmdNew.PerformClick()
        Assert.Equal("", Screen.vochno.Text)
        Assert.Equal(0, Screen.DataGridView1.Rows.Count)
        ' From New, Undo returns to the last saved voucher, 000002, with INV3.
        Screen.cmdRev.PerformClick()
        Assert.Equal("000002", Screen.vochno.Text)
        Assert.Equal({"INV3"}, Column("invno"))
    End Sub

    <Fact>
    Public Sub EditIsRefusedOnACancelledVoucher()
        Start("2")
        ' On branch 2's cancelled voucher, Edit is refused. Typing a cheque amount of 1 then
        ' leaves the difference at the loaded 500, so no recalculation ran.
        Screen.cmdEdt.PerformClick()
        Assert.True(Screen.DataGridView1.ReadOnly)
        Screen.cheqamnt.Text = "1"
        Assert.Equal("500", Screen.diffcheqcoll.Text)
    End Sub

    <Fact>
    Public Sub CloseAndBothExitItemsCloseTheProgram()
        For i As Integer = 0 To 2
            Start()
            Dim items As ToolStripItem() = {Screen.cmdExt, Screen.ExitToolStripMenuItem, Screen.ExitToolStripMenuItem2}
            ' Each pass opens a fresh screen and clicks one of the three exit items, which must
            ' dispose it.
            items(i).PerformClick()
            Assert.True(Screen.IsDisposed)
        Next
    End Sub
End Class
