Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    Private Sub POUpdtVPAY_Load(sender As Object, e As EventArgs) Handles Me.Load
        vochtype.Text = "PV"
        brancode.Text = sBranCode
        ' InitReco builds the grid through PopDataGridView.
        Call InitReco()
    End Sub

    ''' <summary>
    ''' Loads voucher vochno of type vochtype in branch brancode into the screen; a blank or
    ''' unknown number loads the branch's last voucher, and a branch with none shows a blank
    ''' screen. The screen is left browsing.
    ''' </summary>
    Private Sub InitReco()
        AddMode = 0
        misErrors = 0
        MQuery = "select count(*) from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1 and vochno=@p2"
        ' The trailing arguments appear to fill @p0, @p1 and @p2 in order, matching how cmdSav
        ' numbers its own parameters. A count of "0" means the requested number does not exist, so
        ' the branch's highest number is loaded instead.
        If getitem(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text, vochno.Text) = "0" Then
            MQuery = "select max(vochno) from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1"
            ' max is taken over the text column, so it finds the highest number only because
            ' cmdSav zero-pads new numbers.
            vochno.Text = getitem(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text)
        End If
        MQuery = "select a.*,v.acctdesc as vendname,c.acctdesc as corrdesc from (glmast" & sYearTag & " a "
        MQuery &= "left join glaccts" & sYearTag & " v on v.brancode=a.brancode and v.acctcode=a.vendcode) "
        MQuery &= "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.corrcode "
        MQuery &= "where a.brancode=@p0 and a.vochtype=@p1 and a.vochno=@p2"
        Dim dt As DataTable = getdata(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text, vochno.Text)
        Dim found As Boolean = dt.Rows.Count > 0
        ' txt returns "" when no header row was found or the column is DB null. That is how an
        ' unknown voucher blanks every field below.
        Dim txt = Function(name As String) If(found AndAlso Not IsDBNull(dt.Rows(0).Item(name)), dt.Rows(0).Item(name).ToString(), "")
        ' An empty date falls back to today; otherwise the stored value's text is assigned to the
        ' picker and converted to a date.
        vochdate.Value = IIf(txt("vochdate") = "", Today, txt("vochdate"))
        vendcode.Text = txt("vendcode")
        vendname.Text = txt("vendname")
        corrcode.Text = txt("corrcode")
        corrdesc.Text = txt("corrdesc")
        cheqno.Text = txt("cheqno")
        cheqdate.Value = IIf(txt("cheqdate") = "", Today, txt("cheqdate"))
        cheqdrwn.Text = txt("cheqdrwn")
        cheqamnt.Text = txt("cheqamnt")
        advamnt.Text = txt("advamnt")
        ' The advance box is ticked whenever a non-zero advance was stored. cmdSav writes advamnt
        ' only while it is ticked.
        chkAdvance.Checked = Val(advamnt.Text) <> 0
        ' The visible cancel marker is the flag that cmdEdt checks before allowing edits.
        isCancel.Visible = Val(txt("iscancel")) > 0
        PopDataGridView()
        ' The loaded voucher is view-only until New or Edit sets AddMode and unlocks the grid.
        DataGridView1.ReadOnly = True
        RefrTotal()
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        TabControl1.SelectedTab = TabPage1
        ' AddMode 1 means a new voucher. cmdSav reads this to assign a fresh number instead of
        ' reusing vochno.Text.
        AddMode = 1
        misErrors = 0
        ' The number stays blank until the voucher is saved.
        vochno.Text = ""
        vochdate.Value = Today
        cheqdate.Value = Today
        For Each box As TextBox In {vendcode, vendname, corrcode, corrdesc, cheqno, cheqdrwn, cheqamnt, advamnt}
            box.Text = ""
        Next
        chkAdvance.Checked = False
        isCancel.Visible = False
        DataGridView1.Rows.Clear()
        SetupGridView()
        DataGridView1.ReadOnly = False
        RefrTotal()
        vendcode.Focus()
    End Sub

    Private Sub cmdEdt_Click(sender As Object, e As EventArgs) Handles cmdEdt.Click
        ' Only a loaded voucher that is not cancelled can be edited.
        If Len(Trim(vochno.Text)) = 0 Or isCancel.Visible Then Exit Sub
        ' AddMode 2 keeps the current number, so saving deletes and rewrites this same voucher.
        AddMode = 2
        DataGridView1.ReadOnly = False
    End Sub

    Private Sub cmdSav_Click(sender As Object, e As EventArgs) Handles cmdSav.Click
        If AddMode < 1 Then Exit Sub
        TabControl1.SelectedTab = TabPage1
        If Len(Trim(vendcode.Text)) = 0 Then
            MsgBox("Please enter the Vendor", MsgBoxStyle.OkOnly, "WARNING")
            Exit Sub
        End If
        If Len(Trim(corrcode.Text)) = 0 Then
            MsgBox("Please enter the Collection Account", MsgBoxStyle.OkOnly, "WARNING")
            Exit Sub
        End If
        ' Commits any cell still being edited, so CellEndEdit recalculates that row before its
        ' amounts are read.
        DataGridView1.EndEdit()
        ' A new voucher takes the branch's next number, zero-padded so that the text order that
        ' Previous and Next use is the number order.
        Dim mvochno As String = vochno.Text
        If AddMode = 1 Then
            MQuery = "select max(vochno) from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1"
            ' For example, a highest number of "000104" gives 104 + 1 = 105, stored as "000105".
            ' With no voucher yet, Val of an empty result is 0, giving "000001".
            mvochno = Format(Val(getitem(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text)) + 1, "000000")
        End If
        Dim mvendcode As String = Trim(vendcode.Text)
        Dim mcorrcode As String = Trim(corrcode.Text)
        ' Positions 0 to 10 of this list are @p0 to @p10 of the header insert. Each line's values
        ' are appended after them.
        Dim values As New List(Of Object) From {Val(brancode.Text), vochtype.Text, mvochno, vochdate.Value.Date, mvendcode, mcorrcode, cheqno.Text, cheqdate.Value.Date, cheqdrwn.Text, Val(cheqamnt.Text), IIf(chkAdvance.Checked, Val(advamnt.Text), 0)}
        ' Header and lines are replaced in one transaction, so an edited voucher keeps no old line.
        MQuery = "start transaction;"
        MQuery &= "delete from gltran where brancode=@p0 and vochtype=@p1 and vochno=@p2;"
        MQuery &= "delete from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1 and vochno=@p2;"
        MQuery &= "insert into glmast" & sYearTag & " (brancode,vochtype,vochno,vochdate,vendcode,corrcode,cheqno,cheqdate,cheqdrwn,cheqamnt,advamnt,iscancel) "
        MQuery &= "values (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,0);"
        Dim tranno As Integer = 0
        Dim noamounts As Object() = {0, 0, 0, 0, 0, 0, 0, 0}
        ' Each call adds 18 values: tranno, type, account, invno and refno, then 8 amounts, then 5
        ' sign fields. It writes matching placeholders after the shared @p0 to @p3. The first line
        ' uses @p11 to @p28, the next @p29 to @p46.
        Dim AddLine = Sub(trantype As String, acctcode As String, invno As String, refno As String, amounts As Object(), amount As Double, drcrsign As Integer)
                          tranno += 1
                          Dim first As Integer = values.Count
                          values.AddRange({tranno, trantype, acctcode, invno, refno})
                          values.AddRange(amounts)
                          ' A sign of 1 records a DR with the amount in dramount; -1 records a CR
                          ' with it in cramount.
                          values.AddRange({amount, IIf(drcrsign = 1, "DR", "CR"), drcrsign, IIf(drcrsign = 1, amount, 0), IIf(drcrsign = 1, 0, amount)})
                          MQuery &= "insert into gltran (brancode,vochtype,vochno,vochdate,tranno,trantype,acctcode,invno,refno,"
                          MQuery &= "invamnt,discamnt,valueafterdisc,whtaxpct,whtaxamnt,valueafterwhtax,paidamnt,invbal,"
                          MQuery &= "amount,drcrtype,drcrsign,dramount,cramount,iscancel) values (@p0,@p1,@p2,@p3"
                          For i As Integer = first To values.Count - 1
                              MQuery &= ",@p" & i
                          Next
                          MQuery &= ",0);"
                      End Sub
        ' Each invoice row that the voucher settles is a debit to the vendor of the settled sum.
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The settled sum counts discount and tax as well as payment. For example, invamnt
            ' 10000 with invbal 0 debits 10000 even though paidamnt is 9215. Outstanding rows left
            ' untouched have balance equal to amount, so they give 0 and are not saved.
            Dim settled As Double = Val(row.Cells("invamnt").Value) - Val(row.Cells("invbal").Value)
            If settled = 0 Then Continue For
            Dim amounts As Object() = (From col In {"invamnt", "discamnt", "valueafterdisc", "whtaxpct", "whtaxamnt", "valueafterwhtax", "paidamnt", "invbal"} Select CObj(Val(row.Cells(col).Value))).ToArray()
            AddLine("INVOICEPAYMENT", mvendcode, row.Cells("invno").Value, row.Cells("invno").Value, amounts, settled, 1)
        Next
        ' The advance is a further debit to the vendor, referenced by the voucher number.
        If chkAdvance.Checked Then AddLine("ADVANCE", mvendcode, "", mvochno, noamounts, Val(advamnt.Text), 1)
        ' The contra line credits the collection account with the cheque amount. The print query
        ' excludes it by matching corrcode.
        AddLine("CONTRA", mcorrcode, "", mvochno, noamounts, Val(cheqamnt.Text), -1)
        MQuery &= "commit;"
        ' The whole script and all values go to the database in one call; an empty message means
        ' success.
        mErrMessage = exec_sql(dsnCompType, dsnCompStr, MQuery, values.ToArray())
        If Len(Trim(mErrMessage)) > 0 Then
            txtMessage.Text = mErrMessage
            MsgBox("Saving Failed ...... " + Trim(mErrMessage))
            ' On failure the screen stays in its editing mode with the grid intact, so the user
            ' can correct and save again.
            Exit Sub
        End If
        vochno.Text = mvochno
        ' Reloading by the saved number returns the screen to browsing and shows the lines as
        ' stored.
        Call InitReco()
    End Sub

    ''' <summary>
    ''' Export to Excel: the grid's visible columns, a header row and a row per invoice line, as a
    ''' CSV file.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' The suggested file name is type and number, for example "PV-000105.csv".
        Using dlg As New SaveFileDialog With {.Filter = "CSV for Excel (*.csv)|*.csv", .FileName = vochtype.Text & "-" & vochno.Text & ".csv"}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' Only visible columns are exported, in their on-screen display order rather than
            ' their creation order.
            Dim cols = DataGridView1.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            ' Every value is wrapped in double quotes, with inner quotes doubled. For example, a"b
            ' becomes "a""b", and a null value becomes "".
            Dim quote = Function(v As Object) """" & Replace(Convert.ToString(v), """", """""") & """"
            Dim csv As New StringBuilder
            csv.AppendLine(String.Join(",", cols.Select(Function(c) quote(c.HeaderText))))
            For Each row As DataGridViewRow In DataGridView1.Rows
                csv.AppendLine(String.Join(",", cols.Select(Function(c) quote(row.Cells(c.Index).Value))))
            Next
            File.WriteAllText(dlg.FileName, csv.ToString())
        End Using
    End Sub
End Class
