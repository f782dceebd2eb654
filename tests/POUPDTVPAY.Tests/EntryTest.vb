''' <summary>
''' Checks the screen's entry aids: vendor and account help lists, code lookups on leaving a field,
''' the outstanding-invoice list, automatic spreading of the cheque over invoices, and the row and
''' footer arithmetic. Tests open branch 1 on voucher 000002 (V002; INV3 of 10000 with discount 200,
''' tax 4.5% and payment 9000; cheque 9500; advance 300) and click New or Edit first, because
''' lookups do nothing while browsing. Raise calls a control's protected On method by reflection, so
''' keys and focus changes run the screen's own handlers.
''' </summary>
Public Class EntryTest
    Inherits ScreenTestBase

    <Fact>
    Public Sub VendorListF2AndLeavingTheFieldFillTheVendor()
        Start()
        Screen.cmdNew.PerformClick()
        ' The help button and F2 in the field each open a list titled Select vendcode.
        Answer(Pick("V002"))
        Screen.h_vendcode.PerformClick()
        Assert.Equal("V002", Screen.vendcode.Text)
        ' Picking only sets the code; the lost-focus lookup fills the name, V002 giving Beta
        ' Supplies.
        Raise(Screen.vendcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("Beta Supplies", Screen.vendname.Text)
        Answer(Pick("V001"))
        Raise(Screen.vendcode, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Assert.Equal("V001", Screen.vendcode.Text)
        Assert.Equal({"Select vendcode", "Select vendcode"}, Messages)
    End Sub

    <Fact>
    Public Sub CollectionAccountListHoldsOnlyCashAndBankAccounts()
        Start()
        Screen.cmdNew.PerformClick()
        Dim listed As String() = Nothing
        ' The action copies every listed row's first cell before picking, so the test sees what
        ' the list offered.
        Answer(Sub(dlg)
                   listed = dlg.Controls.OfType(Of DataGridView)().First().Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
                   Pick("C001")(dlg)
               End Sub)
        Raise(Screen.corrcode, "OnKeyDown", New KeyEventArgs(Keys.F2))
        ' Of branch 1's accounts, only B001 (BANK) and C001 (CASH) appear; vendors V001 and V002
        ' are left out.
        Assert.Equal({"B001", "C001"}, listed)
        Raise(Screen.corrcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("Cash in Hand", Screen.corrdesc.Text)
    End Sub

    <Fact>
    Public Sub AnUnknownCodeSaysInvalidCodeAndLookupsDoNothingWhileBrowsing()
        Start()
        ' While browsing, these open no dialog (one would go unanswered and fail the test on
        ' Dispose), and the lookup keeps the loaded name.
        Screen.h_vendcode.PerformClick()
        Screen.h_corrcode.PerformClick()
        Raise(Screen.vendcode, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("Beta Supplies", Screen.vendname.Text)
        Screen.cmdNew.PerformClick()
        ' ZZZ matches no account, so moving focus away shows the message, blanks the name and
        ' returns focus to vendcode.
        Screen.vendcode.Text = "ZZZ"
        Answer(Press("OK"))
        Screen.cheqno.Select()
        Application.DoEvents()
        Assert.Equal({"Invalid Code, Please re-enter correct one!"}, Messages)
        Assert.Equal("", Screen.vendname.Text)
        Assert.Same(Screen.vendcode, Screen.ActiveControl)
    End Sub

    <Fact>
    Public Sub OutstandingInvoicesLeaveOutThisVouchersOwnLines()
        Start()
        ' Clicked while browsing, the grid still holds only the voucher's INV3.
        Screen.ShowOutsInvc.PerformClick()
        Assert.Equal({"INV3"}, Column("invno"))
        Screen.cmdNew.PerformClick()
        ' For V001, INV1's 6000 less 000001's 2000 payment leaves 4000, and INV2's 5000 is unpaid.
        ' With no discount, the after-discount values match, and the footer sums to 9000.
        Screen.vendcode.Text = "V001"
        Screen.ShowOutsInvc.PerformClick()
        Assert.Equal({"INV1", "INV2"}, Column("invno"))
        Assert.Equal({"4000", "5000"}, Column("invbal"))
        Assert.Equal({"4000", "5000"}, Column("valueafterdisc"))
        Assert.Equal("9000", Screen.invamnt.Text)
        ' Undo, Prev and Edit reopen 000001, whose own INV1 payment is left out, so the list reads
        ' the invoices' full 6000 and 5000.
        Screen.cmdRev.PerformClick()
        Screen.cmdPrev.PerformClick()
        Screen.cmdEdt.PerformClick()
        Screen.ShowOutsInvc.PerformClick()
        Assert.Equal({"6000", "5000"}, Column("invamnt"))
    End Sub

    <Fact>
    Public Sub AutoDistributePaysInvoicesInTurnUntilTheChequeIsSpent()
        Start()
        ' Editing 000001 puts INV1 at 6000 owing and INV2 at 5000 in the grid.
        Screen.cmdPrev.PerformClick()
        Screen.cmdEdt.PerformClick()
        Screen.ShowOutsInvc.PerformClick()
        Screen.cheqamnt.Text = "9500"
        ' Of the 9500, INV1 takes all its 6000, leaving 3500 for INV2 and 1500 owing on it. The
        ' total paid equals the cheque, so the difference is 0.
        Screen.DistAmount.PerformClick()
        Assert.Equal({"6000", "3500"}, Column("paidamnt"))
        Assert.Equal({"0", "1500"}, Column("invbal"))
        Assert.Equal("9500", Screen.paidamnt.Text)
        Assert.Equal("0", Screen.diffcheqcoll.Text)
    End Sub

    <Fact>
    Public Sub AutoDistributeWithholdsTaxAtTheRowsRate()
        Start()
        Screen.cmdEdt.PerformClick()
        Screen.ShowOutsInvc.PerformClick()
        ' The row starts with no discount, so tax is 4.5% of 10000.
        Screen.DataGridView1.Rows(0).Cells("whtaxpct").Value = 4.5
        Screen.cheqamnt.Text = "20000"
        Screen.DistAmount.PerformClick()
        ' A payment of 10000-450 = 9550 is far under the 20000 cheque, so 10450 is left over.
        Assert.Equal({"450"}, Column("whtaxamnt"))
        Assert.Equal({"9550"}, Column("paidamnt"))
        Assert.Equal("10450", Screen.diffcheqcoll.Text)
        ' A discount lowers the amount that is taxed and paid.
        EditCell(0, "discamnt", "200")
        ' With 200 off, tax is 4.5% of 9800 = 441, and the payment 9800-441 = 9359 clears the row
        ' and the footer balance.
        Screen.DistAmount.PerformClick()
        Assert.Equal({"441", "9359", "0"}, {Column("whtaxamnt")(0), Column("paidamnt")(0), Column("invbal")(0)})
        Assert.Equal("0", Screen.invbal.Text)
    End Sub

    <Fact>
    Public Sub EditingARowRecomputesItAndTheFooter()
        Start()
        Screen.cmdEdt.PerformClick()
        Screen.ShowOutsInvc.PerformClick()
        ' A discount of 300 gives 9700. Five percent of that is 485, leaving 9215 both after tax
        ' and as the balance while nothing is paid.
        EditCell(0, "discamnt", "300")
        EditCell(0, "whtaxpct", "5")
        Assert.Equal({"9700", "485", "9215", "9215"}, {Column("valueafterdisc")(0), Column("whtaxamnt")(0), Column("valueafterwhtax")(0), Column("invbal")(0)})
        ' Paying 9000 leaves 9215-9000 = 215, and the footer totals follow the single row.
        EditCell(0, "paidamnt", "9000")
        Assert.Equal({"215"}, Column("invbal"))
        Assert.Equal({"300", "485", "9000", "215"}, {Screen.discamnt.Text, Screen.whtaxamnt.Text, Screen.paidamnt.Text, Screen.invbal.Text})
    End Sub

    <Fact>
    Public Sub ChequeAndAdvanceRecomputeTheDifferences()
        Start()
        Screen.cmdEdt.PerformClick()
        ' A cheque of 9600 against the 9000 paid gives 600. netdiff takes off the loaded 300
        ' advance, then the typed 400.
        Screen.cheqamnt.Text = "9600"
        Assert.Equal({"600", "300"}, {Screen.diffcheqcoll.Text, Screen.netdiff.Text})
        Screen.advamnt.Text = "400"
        Assert.Equal("200", Screen.netdiff.Text)
        ' Unticking the advance zeroes and locks the amount, so netdiff returns to the full 600.
        Screen.chkAdvance.Checked = False
        Assert.Equal({"0", "600"}, {Screen.advamnt.Text, Screen.netdiff.Text})
        Assert.True(Screen.advamnt.ReadOnly)
    End Sub

    <Fact>
    Public Sub NumericColumnsTakeOnlyNumbers()
        Start()
        Screen.cmdEdt.PerformClick()
        With Screen.DataGridView1
            ' Keys go to the editing control, whose KeyPress handler marks refused characters as
            ' Handled: digits, point and minus pass; letters and commas do not.
            .CurrentCell = .Rows(0).Cells("discamnt")
            .BeginEdit(True)
            Dim typed = Function(c As Char)
                            Dim args As New KeyPressEventArgs(c)
                            Raise(.EditingControl, "OnKeyPress", args)
                            Return args.Handled
                        End Function
            Assert.Equal({False, False, False, True, True}, {typed("7"c), typed("."c), typed("-"c), typed("a"c), typed(","c)})
        End With
    End Sub
End Class
