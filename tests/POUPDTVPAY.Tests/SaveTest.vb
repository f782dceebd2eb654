''' <summary>
''' Exercises saving, cancelling, printing and exporting vouchers on branch 1, then reads the
''' database back to see what was written. Lines joins a voucher's gltran rows in tranno order as
''' type, account, reference, amount and sign, so a whole posting is compared as one string.
''' Messages records each dialog's text or title in turn, which checks both the order of prompts and
''' that no extra prompt appeared.
''' </summary>
Public Class SaveTest
    Inherits ScreenTestBase

    Private Shared Function Lines(ByVal vochno As String) As String
        ' The query is fixed to branch 1 and type PV; only the voucher number is passed as a
        ' parameter.
        Return Item("select group_concat(concat(trantype,' ',acctcode,' ',refno,' ',amount,' ',drcrsign) order by tranno) from gltran where brancode=1 and vochtype='PV' and vochno=@p0", vochno)
    End Function

    <Fact>
    Public Sub SaveWritesANewVoucherThatTheScreenAndTheBalancesReadBack()
        Start()
        Screen.cmdNew.PerformClick()
        ' V001 owes 4000 on INV1 and 5000 on INV2. Only INV2 gets 3500, and the 200 advance makes
        ' up the 3700 cheque.
        Screen.vendcode.Text = "V001"
        Screen.corrcode.Text = "B001"
        Screen.cheqamnt.Text = "3700"
        Screen.ShowOutsInvc.PerformClick()
        EditCell(1, "paidamnt", "3500")
        Screen.chkAdvance.Checked = True
        Screen.advamnt.Text = "200"
        Screen.cmdSav.PerformClick()
        ' The number after 000002 is 000003. The invoice payment and advance post with sign 1
        ' against the vendor, and the whole cheque posts with sign -1 to the bank.
        Assert.Equal("000003", Screen.vochno.Text)
        Assert.True(Screen.DataGridView1.ReadOnly)
        Assert.Equal("INVOICEPAYMENT V001 INV2 3500.00 1,ADVANCE V001 000003 200.00 1,CONTRA B001 000003 3700.00 -1", Lines("000003"))
        ' A fresh list for V001 now shows INV2 at 5000-3500 = 1500, while INV1 keeps 4000.
        Screen.cmdNew.PerformClick()
        Screen.vendcode.Text = "V001"
        Screen.ShowOutsInvc.PerformClick()
        Assert.Equal({"4000", "1500"}, Column("invbal"))
        ' Leaving and coming back to 000003 reloads it, and netdiff is 3700-3500-200 = 0.
        Screen.cmdRev.PerformClick()
        Screen.cmdPrev.PerformClick()
        Screen.cmdNext.PerformClick()
        Assert.Equal("000003", Screen.vochno.Text)
        Assert.Equal({"INV2"}, Column("invno"))
        Assert.Equal({"3500", "0", "200"}, {Screen.paidamnt.Text, Screen.netdiff.Text, Val(Screen.advamnt.Text).ToString()})
    End Sub

    <Fact>
    Public Sub EditingReplacesTheVouchersHeaderAndLines()
        Start()
        Screen.cmdEdt.PerformClick()
        ' With discount 200 and tax 441, paying 9359 posts an INVOICEPAYMENT of 9359+441+200 =
        ' 10000, as the seeded 9650 was 9000+450+200.
        EditCell(0, "paidamnt", "9359")
        Screen.cheqno.Text = "CH-2B"
        Screen.cmdSav.PerformClick()
        Assert.Equal("INVOICEPAYMENT V002 INV3 10000.00 1,ADVANCE V002 000002 300.00 1,CONTRA C001 000002 9500.00 -1", Lines("000002"))
        ' A second header row for 000002 would make group_concat return two cheque numbers, so
        ' this shows the header was replaced.
        Assert.Equal("CH-2B", Item("select group_concat(cheqno) from glmast where brancode=1 and vochno='000002'"))
        Assert.Equal("0", Screen.invbal.Text)
    End Sub

    <Fact>
    Public Sub SaveWithoutAVendorOrAccountIsRefusedAndStaysInEntry()
        Start()
        Screen.cmdNew.PerformClick()
        ' With no vendor, the save stops on the first message. With a vendor but no account, it
        ' stops on the second, and each needs one OK.
        Screen.corrcode.Text = "B001"
        Answer(Press("OK"))
        Screen.cmdSav.PerformClick()
        Screen.vendcode.Text = "V001"
        Screen.corrcode.Text = ""
        Answer(Press("OK"))
        Screen.cmdSav.PerformClick()
        Assert.Equal({"Please enter the Vendor", "Please enter the Collection Account"}, Messages)
        Assert.False(Screen.DataGridView1.ReadOnly)
        ' Branch 1 still holds only its two seeded vouchers, so neither refused save wrote a
        ' header.
        Assert.Equal("2", Item("select count(*) from glmast where brancode=1"))
    End Sub

    <Fact>
    Public Sub DeleteCancelsTheVoucherWhichNoLongerCountsInBalances()
        Start()
        ' A cancel that fails leaves the voucher and its ledger links as they were.
        MainModule.sYearTag = "2027"
        ' Yes answers the confirm, and OK closes the failure message that follows it.
        Answer(Press("Yes"), Press("OK"))
        Screen.cmdDel.PerformClick()
        Assert.StartsWith("Deletion Failed", Messages.Last())
        Assert.Equal("0 1", Item("select concat(max(m.iscancel),' ',count(l.vochno)) from glmast m join gltranlink l using (brancode,vochtype,vochno) where m.brancode=1 and m.vochno='000002'"))
        ' With the tag restored and Messages cleared, Undo reloads 000002 so the second attempt is
        ' checked on its own.
        MainModule.sYearTag = ""
        Messages.Clear()
        Screen.cmdRev.PerformClick()
        Answer(Press("Yes"), Press("OK"))
        Screen.cmdDel.PerformClick()
        Assert.Equal({"Are You Sure, Cancel this document ?", "Document Deletion/Cancelled Seccessfully!"}, Messages)
        ' The cancelled header records the user, and the voucher's gltranlink row is removed.
        Assert.Equal("1 TESTER", Item("select concat(iscancel,' ',cancuser) from glmast where brancode=1 and vochno='000002'"))
        Assert.Equal("0", Item("select count(*) from gltranlink where vochtype='PV' and vochno='000002'"))
        Assert.True(Screen.isCancel.Visible)
        ' With 000002 cancelled, its 9000 payment on INV3 no longer counts, so V002 owes the full
        ' 10000.
        Screen.cmdNew.PerformClick()
        Screen.vendcode.Text = "V002"
        Screen.ShowOutsInvc.PerformClick()
        Assert.Equal({"10000"}, Column("invbal"))
    End Sub

    <Fact>
    Public Sub DeleteInAPostedPeriodIsRefusedButTheNextVoucherCanBeDeleted()
        Start()
        ' 000001 is dated 2026-12-01 and 000002 is dated 2026-12-10, either side of the 20261205
        ' seeded in adposting. Only 000002 reaches the confirm, which is answered No.
        Screen.cmdPrev.PerformClick()
        Answer(Press("OK"))
        Screen.cmdDel.PerformClick()
        Assert.Equal({"Cannot enter transactions in Posted Period"}, Messages)
        Assert.Equal("0", Item("select iscancel from glmast where brancode=1 and vochno='000001'"))
        Screen.cmdNext.PerformClick()
        Answer(Press("No"))
        Screen.cmdDel.PerformClick()
        Assert.Equal("Are You Sure, Cancel this document ?", Messages.Last())
    End Sub

    <Fact>
    Public Sub PrintShowsTheVoucherWithItsVendor()
        Start()
        Dim shown As String = ""
        ' The preview is read and closed inside the Answer action, because it is shown modally and
        ' holds the click until closed.
        Answer(Sub(dlg)
                   Dim rpt As ShowHTMLRpt = dlg
                   shown = rpt.brancode.Text & "/" & rpt.doctype.Text & "/" & rpt.docno.Text
                   dlg.Close()
               End Sub)
        Screen.cmdPrnt.PerformClick()
        Assert.Equal("1/PV/000002", shown)
        ' Mono's WebBrowser keeps no document, so the page is read from the method that makes it.
        Dim html As String = Screen.GetType().GetMethod("ConvertToHtml", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Screen, Nothing)
        ' The vendor block carries code V002 and its glaccts name.
        Assert.Contains("Vendor Code:</td><td width='400px' align='left' valign='top'>V002</td>", html)
        Assert.Contains("Name:</td><td width='400px' align='left' valign='top'>Beta Supplies</td>", html)
    End Sub

    <Fact>
    Public Sub PrintOfAVoucherWithoutLinesSaysSo()
        ' Branch 2's last voucher is cancelled and shows no lines, so printing stops with this
        ' message and no preview.
        Start("2")
        Answer(Press("OK"))
        Screen.cmdPrnt.PerformClick()
        Assert.Equal({"Data not exist for selected criteria"}, Messages)
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridAsCsvAndCancelWritesNothing()
        Start()
        ' The save dialog's name box starts as PV-000002.csv and is overwritten with a unique temp
        ' path.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        Answer(Sub(dlg)
                   AllControls(dlg).OfType(Of ComboBox)().First(Function(c) c.Text = "PV-000002.csv").Text = path
                   Press("Save")(dlg)
               End Sub)
        Screen.ExportToExcelToolStripMenuItem.PerformClick()
        ' Every field is quoted, and the header holds the grid's captions. Amounts have two
        ' decimals, and the tax rate has three.
        Assert.Equal({"""#."",""InvoiceNo."",""Invoice Balance"",""Discount"",""Value AfterDisc"",""WH_Tax%"",""WH_Tax_Amount"",""Bal-After-Tax"",""Payments"",""Net Balance""",
                      """1"",""INV3"",""10000.00"",""200.00"",""9800.00"",""4.500"",""450.00"",""9350.00"",""9000.00"",""350.00"""}, File.ReadAllLines(path))
        File.Delete(path)
        ' Cancelling the dialog must write nothing; the path was deleted, so any new file would be
        ' seen.
        Answer(Press("Cancel"))
        Screen.ExportToExcelToolStripMenuItem.PerformClick()
        Assert.False(File.Exists(path))
    End Sub
End Class
