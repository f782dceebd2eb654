''' <summary>
''' Checks what the screen shows right after it opens, with no clicks, on each seeded branch: branch
''' 1's last voucher, 000002, with its header, single INV3 line and footer totals; branch 3, which
''' has no vouchers; and branch 2, whose last voucher is cancelled.
''' </summary>
Public Class StartTest
    Inherits ScreenTestBase

    <Fact>
    Public Sub OpensOnTheBranchsLastVoucherWithItsLinesAndTotals()
        ' diffcheqcoll is the 9500 cheque less the 9000 paid, and netdiff also takes off the 300
        ' advance, giving 200.
        Start()
        With Screen
            Assert.Equal("PV", .vochtype.Text)
            Assert.Equal("000002", .vochno.Text)
            Assert.Equal(New Date(2026, 12, 10), .vochdate.Value.Date)
            Assert.Equal("Beta Supplies", .vendname.Text)
            Assert.Equal("Cash in Hand", .corrdesc.Text)
            Assert.Equal("CH-2", .cheqno.Text)
            Assert.Equal(9500, Val(.cheqamnt.Text))
            Assert.True(.chkAdvance.Checked)
            Assert.False(.isCancel.Visible)
            Assert.Equal(1, .DataGridView1.Rows.Count)
            Assert.Equal("INV3", .DataGridView1.Rows(0).Cells("invno").Value)
            Assert.True(.DataGridView1.ReadOnly)
            Assert.Equal({"10000", "200", "9800", "450", "9350", "9000", "350", "500", "200"},
                         {.invamnt.Text, .discamnt.Text, .valueafterdisc.Text, .whtaxamnt.Text, .valueafterwhtax.Text, .paidamnt.Text, .invbal.Text, .diffcheqcoll.Text, .netdiff.Text})
        End With
    End Sub

    <Fact>
    Public Sub ABranchWithoutVouchersShowsABlankScreen()
        ' Branch 3 has an adbranches row but no glmast rows, so the fields stay empty and the paid
        ' total reads 0.
        Start("3")
        Assert.Equal("", Screen.vochno.Text)
        Assert.Equal("", Screen.vendcode.Text)
        Assert.Equal(0, Screen.DataGridView1.Rows.Count)
        Assert.Equal("0", Screen.paidamnt.Text)
    End Sub

    <Fact>
    Public Sub ACancelledVoucherShowsCancelledAndNoLines()
        ' Branch 2's 000002 has one gltran line flagged iscancel 1, yet the grid must show none.
        Start("2")
        Assert.Equal("000002", Screen.vochno.Text)
        Assert.True(Screen.isCancel.Visible)
        Assert.Equal(0, Screen.DataGridView1.Rows.Count)
    End Sub
End Class
