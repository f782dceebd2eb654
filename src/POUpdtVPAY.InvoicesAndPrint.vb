' Loads, recalculates and prints the vendor invoice-payment lines of a voucher held in
' DataGridView1. PopDataGridView reloads the voucher's saved INVOICEPAYMENT lines.
' ShowOutsInvc_Click instead lists the vendor's invoices that still carry a credit balance outside
' this voucher. Both clear the grid, call SetupGridView and add rows of the same eleven cells in
' the same order. In add mode, CellEndEdit recalculates one row's discount, tax and balance, and
' it, row deletion and the outstanding-invoice load refresh totals through RefrTotal. RefrPrnt
' confirms the voucher has lines before showing ShowHTMLRpt with the page built by ConvertToHtml;
' MQuery, mtranno, AddMode and sErrMsg are shared form state.
Imports System.Text

Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid from the saved lines of the current voucher, so any unsaved edits in the
    ''' grid are discarded.
    ''' </summary>
    Private Sub PopDataGridView()
        Dim dt As DataTable
        DataGridView1.Rows.Clear()
        SetupGridView()
        MQuery = "Select 1 as Selected,b.tranno,b.acctcode,b.invno,b.invamnt,"
        MQuery &= "b.discamnt,b.valueafterdisc,b.whtaxpct,b.whtaxamnt,b.valueafterwhtax,"
        MQuery &= "b.paidamnt,b.invbal "
        MQuery &= "From gltran b "
        MQuery &= "where (b.iscancel is null or b.iscancel<=0) "
        ' Text values have single quotes doubled before being placed in the SQL, and brancode goes
        ' through Val, so non-numeric branch text becomes 0 and matches branch 0.
        MQuery &= "and b.brancode=" & Val(brancode.Text) & " and b.vochtype='" & Replace(vochtype.Text, "'", "''") & "' and b.vochno='" & Replace(vochno.Text, "'", "''") & "' "
        MQuery &= "and b.acctcode='" & Replace(Trim(vendcode.Text), "'", "''") & "' "
        MQuery &= "and b.trantype='INVOICEPAYMENT' "
        MQuery &= "order by b.tranno "
        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        ' mtranno counts only the rows actually added, because the null-account rows below are
        ' skipped before it is incremented.
        mtranno = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            If IsDBNull(dt.Rows(i).Item("acctcode")) = True Then GoTo Skip
            mtranno += 1
            ' Saved lines start with Selected set to 1. A null amount becomes 0 and a null invoice
            ' number becomes a single space. The selected acctcode is only used for the null check
            ' and gets no cell.
            Dim row() As String = {1,
                                   IIf(IsDBNull(dt.Rows(i).Item("tranno")), 0, dt.Rows(i).Item("tranno")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("invno")), " ", dt.Rows(i).Item("invno")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("invamnt")), 0, dt.Rows(i).Item("invamnt")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("discamnt")), 0, dt.Rows(i).Item("discamnt")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("valueafterdisc")), 0, dt.Rows(i).Item("valueafterdisc")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("whtaxpct")), 0, dt.Rows(i).Item("whtaxpct")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("whtaxamnt")), 0, dt.Rows(i).Item("whtaxamnt")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("valueafterwhtax")), 0, dt.Rows(i).Item("valueafterwhtax")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("paidamnt")), 0, dt.Rows(i).Item("paidamnt")), _
                                   IIf(IsDBNull(dt.Rows(i).Item("invbal")), 0, dt.Rows(i).Item("invbal"))}

            With DataGridView1
                .Rows.Add(row)
            End With
Skip:
        Next
    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
    End Sub
    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog when a typed value cannot be
    ''' converted for its cell.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Recalculates the edited row as a chain, each value feeding the next. For example, invamnt
    ''' 1000 with discamnt 100 gives valueafterdisc 900, whtaxpct 5 gives whtaxamnt 45,
    ''' valueafterwhtax is 855, and paidamnt 300 leaves invbal 555.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim mdiscamnt As Double = 0.0
        Dim mwhtaxpct As Double = 0.0
        Dim mwhtaxamnt As Double = 0.0
        Dim mvalueafterwhtax As Double = 0.0
        Dim mpaidamnt As Double = 0.0
        Dim mtotamount As Double = 0.0

        ' Outside add mode this returns without calling RefrTotal. The guards below still jump to
        ' EndProcessData, so totals are refreshed for a read-only grid, an empty grid or a header
        ' row.
        If AddMode < 1 Then Exit Sub
        If DataGridView1.ReadOnly = True Then GoTo EndProcessData
        If DataGridView1.RowCount <= 0 Then GoTo EndProcessData
        If e.RowIndex < 0 Then GoTo EndProcessData

        With DataGridView1
            mdiscamnt = Val(DataGridView1.Rows(e.RowIndex).Cells("discamnt").Value)
            mwhtaxpct = Val(DataGridView1.Rows(e.RowIndex).Cells("whtaxpct").Value)
            mwhtaxamnt = Val(DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value)

            ' Val turns an empty or non-numeric cell into 0, so a blank discount leaves
            ' valueafterdisc equal to invamnt.
            DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value = Val(DataGridView1.Rows(e.RowIndex).Cells("invamnt").Value) - mdiscamnt
            mtotamount = Val(DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value)

            ' With a zero percentage the whtaxamnt cell is left as it stands, so a tax amount
            ' typed by hand is still subtracted on the next step.
            If mwhtaxpct = 0 Then GoTo skipwhtaxcalc
            ' Tax is rounded to whole units with Math.Round's default round-half-to-even. For
            ' example, 2.5 percent of 333 is 8.325 and gives 8, and 2.5 percent of 100 is 2.5 and
            ' gives 2.
            mwhtaxamnt = Math.Round(mtotamount * Calc_Divide(mwhtaxpct, 100), 0)
            DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value = mwhtaxamnt
skipwhtaxcalc:
            ' The cells are read back rather than using the local variables, so the formatted
            ' values just written are the ones used.
            mvalueafterwhtax = Val(DataGridView1.Rows(e.RowIndex).Cells("valueafterdisc").Value) - Val(DataGridView1.Rows(e.RowIndex).Cells("whtaxamnt").Value)
            DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value = mvalueafterwhtax

            mpaidamnt = Val(DataGridView1.Rows(e.RowIndex).Cells("paidamnt").Value)
            ' A payment larger than the value after tax leaves a negative balance; nothing here
            ' limits it.
            DataGridView1.Rows(e.RowIndex).Cells("invbal").Value = Val(DataGridView1.Rows(e.RowIndex).Cells("valueafterwhtax").Value) - mpaidamnt
        End With
' Every path except the add-mode check ends here, so grid totals stay in step with the rows.
EndProcessData:
        RefrTotal()
    End Sub

    ''' <summary>
    ''' Removing a row changes the sums, so totals are recomputed after the grid has dropped it.
    ''' </summary>
    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        RefrTotal()
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        RefrPrnt(2)
    End Sub

    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(1)
    End Sub
    ''' <summary>
    ''' Builds the voucher line query only as an existence check. Its rows are not passed on; the
    ''' report form gets the header fields and the HTML from ConvertToHtml.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)

        TabControl1.SelectedTab = TabPage1
        Me.Cursor = Cursors.AppStarting
        Dim MQuery As String = "select b.vochtype,b.vochno,b.vochdate,"
        MQuery &= "b.tranno,b.acctcode,c.acctdesc,b.refno,b.refdate,b.remarks,b.amount,b.drcrtype,b.drcrsign,b.dramount,b.cramount,"
        MQuery &= "a.corrcode,d.acctdesc as corrdesc,a.cheqno,a.cheqdate,a.cheqdrwn "
        ' Each line joins its voucher header (glmast) and the names of both its own account and
        ' the header's corresponding account, all within the same branch.
        MQuery &= "from (((gltran b "
        MQuery &= "left join glmast a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno ) "
        MQuery &= "left join glaccts c on c.brancode=b.brancode and c.acctcode=b.acctcode ) "
        MQuery &= "left join glaccts d on d.brancode=a.brancode and d.acctcode=a.corrcode ) "
        MQuery &= "where (b.iscancel is null or b.iscancel<=0) and b.vochtype='" & Replace(vochtype.Text, "'", "''") & "' "
        MQuery &= "and b.brancode=" & Val(brancode.Text) & " and b.vochno='" & Replace(vochno.Text, "'", "''") & "' "
        ' With a left join, a line that has no header row has a null corrcode, so this comparison
        ' is not true and the line is dropped. Lines posted to the corresponding account itself
        ' are also left out.
        MQuery &= "and b.acctcode<>a.corrcode "
        MQuery &= "order by b.tranno "
        Dim dt As DataTable
        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        ' No qualifying lines means no report; the cursor is reset first so it does not stay busy
        ' behind the message.
        If dt.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If
        Me.Cursor = Cursors.Default

        Me.Cursor = Cursors.Default
        ' ShowDialog blocks until the report window closes, so the form's fields cannot change
        ' while the page is shown.
        Dim showDataForm As New ShowHTMLRpt
        With showDataForm
            .brancode.Text = brancode.Text
            .doctype.Text = vochtype.Text
            .docno.Text = vochno.Text
            .WebBrowser1.DocumentText = ConvertToHtml()
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Replaces the grid with the vendor's open invoices, computed from the ledger outside this
    ''' voucher; only available in add mode.
    ''' </summary>
    Private Sub ShowOutsInvc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOutsInvc.Click
        If AddMode < 1 Then Exit Sub
        DataGridView1.Rows.Clear()
        SetupGridView()
        sErrMsg = ""
        ' Blank reference numbers are filled with the voucher number in both tables before
        ' grouping. Otherwise all blank-reference postings would merge into a single invoice. A
        ' failure is only reported, and the load continues.
        MQuery = "update gltranlink set refno=vochno where len(ltrim(rtrim(isnull(refno,''))))<=0 "
        sErrMsg = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        If Len(Trim(sErrMsg)) > 0 Then
            MsgBox(sErrMsg)
        End If
        sErrMsg = ""
        MQuery = "update gltran set refno=vochno where len(ltrim(rtrim(isnull(refno,''))))<=0 "
        sErrMsg = DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        If Len(Trim(sErrMsg)) > 0 Then
            MsgBox(sErrMsg)
        End If

        ' Nets each invoice reference across three sources, all with cancelled rows removed. Link
        ' credits to the vendor count negative, link debits positive, and ledger amounts take
        ' their drcrsign.
        MQuery = "select dt.Invno,sum(isnull(dt.Invamnt,0)) as Invamnt "
        MQuery &= "from ("
        MQuery &= "select a.refno as Invno,a.cramount*-1 as invamnt "
        MQuery &= "from gltranlink a where isnull(a.iscancel,0)<=0 and a.cracctcode='" & Replace(Trim(vendcode.Text), "'", "''") & "' "
        ' The voucher being edited is excluded, so its own payment lines do not reduce the
        ' balances shown for it.
        MQuery &= "and not(a.vochtype='" & Replace(Trim(vochtype.Text), "'", "''") & "' and a.vochno='" & Replace(Trim(vochno.Text), "'", "''") & "') "
        MQuery &= "union all "
        MQuery &= "select a.refno as Invno,a.dramount as invamnt "
        MQuery &= "from gltranlink a where isnull(a.iscancel,0)<=0 and a.dracctcode='" & Replace(Trim(vendcode.Text), "'", "''") & "' "
        MQuery &= "and not(a.vochtype='" & Replace(Trim(vochtype.Text), "'", "''") & "' and a.vochno='" & Replace(Trim(vochno.Text), "'", "''") & "') "
        MQuery &= "union all "
        MQuery &= "select a.refno as Invno,(isnull(a.amount,0)*a.drcrsign) as invamnt "
        MQuery &= "from gltran a where isnull(a.iscancel,0)<=0 and a.acctcode='" & Replace(Trim(vendcode.Text), "'", "''") & "' "
        MQuery &= "and not(a.vochtype='" & Replace(Trim(vochtype.Text), "'", "''") & "' and a.vochno='" & Replace(Trim(vochno.Text), "'", "''") & "') "
        MQuery &= ") dt "
        ' Only references with a net credit, meaning money still owed to the vendor, are kept. For
        ' example, an invoice credit of 1000 and a payment of 400 net to -600 and stay listed,
        ' while a fully paid invoice nets to 0 and is dropped.
        MQuery &= "group by dt.invno having sum(isnull(dt.invamnt,0))<0 order by 1 "

        Dim dt As DataTable

        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        mtranno = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            ' A skipped row still advances i, so the serial numbers in the second cell can have
            ' gaps.
            If IsDBNull(dt.Rows(i).Item("Invno")) = True Then GoTo Skip
            Dim minvamnt As Double = IIf(IsDBNull(dt.Rows(i).Item("invamnt")) = True, 0, dt.Rows(i).Item("invamnt"))
            ' The net credit is turned positive for display, so the -600 example shows an amount
            ' due of 600.
            minvamnt = minvamnt * -1
            mtranno += 1
            ' Outstanding rows start unselected with no discount, tax or payment, so value after
            ' discount, value after tax and balance all equal the amount due. The second cell is
            ' only a running serial here, not a stored tranno.
            Dim row() As String = {0, _
                                   i + 1, _
                                   IIf(IsDBNull(dt.Rows(i).Item("invno")), " ", dt.Rows(i).Item("invno")), _
                                   minvamnt, _
                                   0, _
                                   minvamnt, _
                                   0, _
                                   0, _
                                   minvamnt, _
                                   0, _
                                   minvamnt}
            With DataGridView1
                .Rows.Add(row)
            End With
Skip:
        Next
        ' Totals are refreshed once after all outstanding rows are added, not per row.
        RefrTotal()
    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    ''' <summary>
    ''' In add mode a change of percentage only refreshes totals; rows are not recalculated here.
    ''' </summary>
    Private Sub whtaxpct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AddMode < 1 Then Exit Sub
        RefrTotal()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
    ''' <summary>
    ''' Builds the printable purchase order page as one HTML string from the form's current header
    ''' fields. Field values are inserted into the markup as they are typed.
    ''' </summary>
    Private Function ConvertToHtml() As String
        Dim mcompanyname As String = ""
        Dim maddress As String = ""
        Dim mcity As String = ""
        Dim mtelno As String = ""
        Dim mtaxregno As String = ""

        ' Looks up the branch record. When no row is found, every branch field stays an empty
        ' string.
        MQuery = "Select * from adbranches where brancode=" & Val(brancode.Text) & " "
        Dim dt As DataTable
        dt = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, MQuery)
        If dt.Rows.Count > 0 Then
            mcompanyname = Trim(IIf(IsDBNull(dt.Rows(0).Item("brandesc")) = True, "", dt.Rows(0).Item("brandesc")))
            maddress = Trim(IIf(IsDBNull(dt.Rows(0).Item("Address")) = True, "", dt.Rows(0).Item("Address")))
            mcity = Trim(IIf(IsDBNull(dt.Rows(0).Item("city")) = True, "", dt.Rows(0).Item("city")))
            mtelno = Trim(IIf(IsDBNull(dt.Rows(0).Item("telno")) = True, "", dt.Rows(0).Item("telno")))
            ' A null tax registration number leaves mtaxregno empty; otherwise it is trimmed like
            ' the other fields.
            If IsDBNull(dt.Rows(0).Item("taxregno")) = True Then
                'nothing to do
            Else
                mtaxregno = Trim(dt.Rows(0).Item("taxregno"))
            End If
        End If
        Dim strHTML As New StringBuilder
        strHTML.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        strHTML.Append("<head>")
        strHTML.Append("<title>")
        strHTML.Append("</title>")
        ' The .row:after rule clears floats so floated columns inside a row do not spill past it.
        strHTML.Append("<style>")
        strHTML.Append("* {")
        strHTML.Append("box-sizing: border-box;")
        strHTML.Append("}")
        strHTML.Append(".column {")
        strHTML.Append("float: left;")
        strHTML.Append("padding: 10px;")
        strHTML.Append("}")
        strHTML.Append(".left {")
        strHTML.Append("width: 25%;")
        strHTML.Append("}")
        strHTML.Append(".middle {")
        strHTML.Append("width: 25%;")
        strHTML.Append("}")
        strHTML.Append(".right {")
        strHTML.Append("width: 50%;")
        strHTML.Append("}")
        strHTML.Append(".row:after {")
        strHTML.Append("content: '';")
        strHTML.Append("display: table;")
        strHTML.Append("clear: both;")
        strHTML.Append("}")
        strHTML.Append("</style>")

        strHTML.Append("</head>")
        strHTML.Append("<body>")
        strHTML.Append("<div style='width:100%;'>")
        strHTML.Append("<table width='100%' align='center' cellpadding='5' cellspacing='0' style='font-size:x-small;'>")
        strHTML.Append("<tr align='center' valign='top'>")
        strHTML.Append("<td align='center' valign='top' style='width:100%;border:solid 1px blue;'>")
        strHTML.Append("<table width='100%' align='center' cellpadding='5' cellspacing='0' style='font-size:x-small;'>")
        strHTML.Append("<tr align='left' valign='center'>")
        strHTML.Append("<td width='10%'>")
        strHTML.Append("</td>")
        strHTML.Append("<td width='10%'>")
        strHTML.Append("</td>")
        strHTML.Append("<td width='80%'>")
        ' The heading shows sCompName; the branch name read above is not what appears here.
        strHTML.Append("<span style='font-size:20px;font-weight:bold;align:center;text-align:center;'>" & sCompName & "</span><br />")
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("<table width='100%' align='center' cellpadding='5' cellspacing='0' style='font-size:x-small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td>")
        strHTML.Append("<hr style='height:2px;border-width:0;color:gray;background-color:gray;'></hr>")
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("<table width='100%' align='center' cellpadding='5' cellspacing='0' style='font-size:x-small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td style='align:center;text-align:center;'>")
        strHTML.Append("<div class='row'>")
        strHTML.Append("<span style='font-size:14px;font-weight:bold;align:center;text-align:center;'>Purchase Order</span>")
        strHTML.Append("</div>")
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("<table width='100%' align='center' cellpadding='5' cellspacing='0' style='font-size:x-small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td>")
        strHTML.Append("<hr style='height:2px;border-width:0;color:gray;background-color:gray;'></hr>")
        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("<table style='border:solid 1px black;font-size:x-small;' width='100%' align='center' cellpadding='5' cellspacing='0'>")
        strHTML.Append("<tr style='align:left;valign:center;background-color:lightgrey;border:solid 1px black;'>")
        strHTML.Append("<td width='90px' align='left' valign='top' style='font-weight:bold;'>" & "Document No." & "</td>")
        strHTML.Append("<td width='400px' align='left' valign='top'>")
        ' The document number is printed as type, branch and number joined with dashes, using the
        ' text exactly as it is in the fields.
        strHTML.Append(vochtype.Text & " - " & brancode.Text & "-" & vochno.Text)

        strHTML.Append("</td>")
        strHTML.Append("<td width='90px' align='left' valign='top' style='font-weight:bold;'>" & "Date" & "</td>")
        strHTML.Append("<td width='120px' align='left' valign='top'>")
        ' The date is printed as two-digit day, abbreviated month name and four-digit year.
        strHTML.Append(Format(vochdate.Value, "dd-MMM-yyyy"))
        strHTML.Append("</td>")
        strHTML.Append("</tr>")

        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td width='90px' align='left' valign='top' style='font-weight:bold;'>" & "Vendor Code:" & "</td>")
        strHTML.Append("<td width='400px' align='left' valign='top'>")
        strHTML.Append(vendcode.Text)

        strHTML.Append("</td>")
        strHTML.Append("<td width='90px' align='left' valign='top' style='font-weight:bold;'>" & "" & "</td>")
        strHTML.Append("<td width='120px' align='left' valign='top'>")

        strHTML.Append("</td>")
        strHTML.Append("</tr>")

        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td width='90px' align='left' valign='top' style='font-weight:bold;'>" & "Name:" & "</td>")
        strHTML.Append("<td width='400px' align='left' valign='top'>")
        ' A blank vendor name becomes a non-breaking space so the empty cell keeps its row height.
        If Len(Trim(vendname.Text)) <= 0 Then
            strHTML.Append("&nbsp;")
        Else
            strHTML.Append(vendname.Text)
        End If
        strHTML.Append("</td>")
        strHTML.Append("<td width='90px' align='left' valign='top' style='font-weight:bold;'>" & "" & "</td>")
        strHTML.Append("<td colspan='2' width='210px' align='left' valign='top'>")

        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("<br />")

        strHTML.Append("<br />")
        strHTML.Append("<br />")
        strHTML.Append("<br />")

        ' The signature line and caption sit in their own table below the header block, separated
        ' by blank lines.
        strHTML.Append("<table width='100%' align='center' cellpadding='5' cellspacing='0' style='font-size: small;'>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td align='left' valign='top' >-------------------------------</td>")
        strHTML.Append("</tr>")
        strHTML.Append("<tr align='left' valign='top'>")
        strHTML.Append("<td align='left' valign='top' >Representative Signature</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("<br />")
        strHTML.Append("<br />")

        strHTML.Append("</td>")
        strHTML.Append("</tr>")
        strHTML.Append("</table>")
        strHTML.Append("</div>")
        strHTML.Append("</body>")
        strHTML.Append("</html>")

        ' The finished string is assigned to the report browser by RefrPrnt.
        Return strHTML.ToString()
    End Function
End Class
