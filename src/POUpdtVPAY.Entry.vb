' Drives a payment voucher form. The navigation buttons and lookups pick a voucher number or
' account code, check it against the year-tagged glmast and glaccts tables for the current branch,
' and hand over to InitReco to reload. An invoice grid, whose columns are built by SetupGridView,
' holds per-invoice amounts. RefrTotal sums that grid into the footer text boxes. DistAmount
' spreads the cheque amount over the rows. The shared AddMode value gates these steps: lookups,
' validation and totals run only when it is 1 or more, while switching branch runs only when it is
' 0 or less.
Imports System.Windows
Imports MySql.Data.MySqlClient
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the current record and the mode before InitReco, so the form reloads without carrying
    ''' over any add or edit state.
    ''' </summary>
    Private Sub cmdRev_Click(sender As Object, e As EventArgs) Handles cmdRev.Click
        CurRec = Nothing
        AddMode = Nothing
        Call InitReco()
    End Sub

    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        TabControl1.SelectedTab = TabPage1
        Dim M_Select As String = ""
        ' HelpShow offers voucher numbers filtered by the current vochtype. A blank return is
        ' treated as a cancelled pick and leaves the form unchanged.
        M_Select = HelpModule.HelpShow("vochno", Me.Name, vochtype.Text, "vochno", "")
        If Len(Trim(M_Select)) <> 0 Then
            vochno.Text = M_Select
            AddMode = Nothing
            Call InitReco()
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        TabControl1.SelectedTab = TabPage1
        Dim M_Select As String = ""
        ' Finds the nearest voucher below the current one, of the same type and branch. For
        ' example, with 0005, 0007 and 0010 on file and 0007 showing, MAX returns 0005.
        MQuery = "select max(vochno) as vochno From glmast" & sYearTag & " Where vochtype='" & MySqlHelper.EscapeString(vochtype.Text) & "' and vochno<'" & MySqlHelper.EscapeString(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
        Dim RegRs As DataTable
        RegRs = getdata(dsnCompType, dsnCompStr, MQuery)
        If RegRs.Rows.Count = 0 Then Exit Sub
        M_Select = IIf(IsDBNull(RegRs.Rows(0).Item("vochno")), "", RegRs.Rows(0).Item("vochno"))
        If Len(Trim(M_Select)) <> 0 Then
            vochno.Text = M_Select
            AddMode = Nothing
            Call InitReco()
        End If
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        TabControl1.SelectedTab = TabPage1
        Dim M_Select As String = ""
        ' Mirror of cmdPrev: MIN over larger numbers gives the next voucher, and NULL at the last
        ' voucher leaves the form where it is.
        MQuery = "select min(vochno) as vochno From glmast" & sYearTag & " Where vochtype='" & MySqlHelper.EscapeString(vochtype.Text) & "' and vochno>'" & MySqlHelper.EscapeString(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
        Dim RegRs As DataTable
        RegRs = getdata(dsnCompType, dsnCompStr, MQuery)
        If RegRs.Rows.Count = 0 Then Exit Sub
        M_Select = IIf(IsDBNull(RegRs.Rows(0).Item("vochno")), "", RegRs.Rows(0).Item("vochno"))
        If Len(Trim(M_Select)) <> 0 Then
            vochno.Text = M_Select
            AddMode = Nothing
            Call InitReco()
        End If
    End Sub

    Private Sub h_corrcode_Click(sender As Object, e As EventArgs) Handles h_corrcode.Click
        ' The lookup is only offered while AddMode is 1 or more, so a record that is just being
        ' viewed cannot have its correspondent code changed.
        If AddMode < 1 Then Exit Sub
        ' The correspondent account is picked from the "bankcode" help list, and the chosen value
        ' is written back as acctcode.
        corrcode.Text = HelpModule.HelpShow("bankcode", Me.Name, corrcode.Text, "acctcode", "")
        corrcode.Focus()
    End Sub

    Private Sub corrcode_KeyDown(sender As Object, e As KeyEventArgs) Handles corrcode.KeyDown
        If AddMode < 1 Then Exit Sub
        If e.KeyCode = Keys.F2 Then
            corrcode.Text = HelpModule.HelpShow("bankcode", Me.Name, corrcode.Text, "acctcode", "")
            corrcode.Focus()
        End If
    End Sub

    Private Sub corrcode_LostFocus(sender As Object, e As EventArgs) Handles corrcode.LostFocus
        If AddMode < 1 Then Exit Sub
        ' The description is blanked before validation, so a cleared or rejected code never keeps
        ' a stale description.
        corrdesc.Text = ""
        If Len(Trim(corrcode.Text)) = 0 Then Exit Sub
        ' The code must exist in glaccts for the same branch and year tag as the voucher.
        MQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & MySqlHelper.EscapeString(corrcode.Text) & "' "
        Dim RegRs As DataTable
        RegRs = getdata(dsnCompType, dsnCompStr, MQuery)
        If RegRs.Rows.Count < 1 Then
            MsgBox("Invalid Code, Please re-enter correct one!")
            ' On an unknown code, focus is sent back to the box so the user must correct it before
            ' moving on.
            corrcode.Select()
            Exit Sub
        End If
        ' An account with a NULL description passes validation but leaves corrdesc blank.
        If IsDBNull(RegRs.Rows(0).Item("acctdesc")) Then Exit Sub
        corrdesc.Text = RegRs.Rows(0).Item("acctdesc")
    End Sub

    Private Sub h_vendcode_Click(sender As Object, e As EventArgs) Handles h_vendcode.Click
        If AddMode < 1 Then Exit Sub
        vendcode.Text = HelpModule.HelpShow("vendcode", Me.Name, vendcode.Text, "acctcode", "")
        vendcode.Focus()
    End Sub

    Private Sub vendcode_KeyDown(sender As Object, e As KeyEventArgs) Handles vendcode.KeyDown
        If AddMode < 1 Then Exit Sub
        If e.KeyCode = Keys.F2 Then
            vendcode.Text = HelpModule.HelpShow("vendcode", Me.Name, vendcode.Text, "acctcode", "")
            vendcode.Focus()
        End If
    End Sub

    Private Sub vendcode_LostFocus(sender As Object, e As EventArgs) Handles vendcode.LostFocus
        If AddMode < 1 Then Exit Sub
        vendname.Text = ""
        If Len(Trim(vendcode.Text)) = 0 Then Exit Sub
        ' The vendor is validated against the same glaccts table as the correspondent code, with
        ' the same branch and year filter.
        MQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & MySqlHelper.EscapeString(vendcode.Text) & "' "
        Dim RegRs As DataTable
        RegRs = getdata(dsnCompType, dsnCompStr, MQuery)
        If RegRs.Rows.Count < 1 Then
            If Len(Trim(vendcode.Text)) <> 0 And AddMode >= 1 Then
                MsgBox("Invalid Code, Please re-enter correct one!")
                vendcode.Select()
            End If
            Exit Sub
        End If
        ' A NULL description is shown as an empty name rather than raising an error on assignment.
        vendname.Text = IIf(IsDBNull(RegRs.Rows(0).Item("acctdesc")), "", RegRs.Rows(0).Item("acctdesc"))
    End Sub
    Private Sub cmdExt_Click(sender As Object, e As EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub cmdSwBranch_Click(sender As Object, e As EventArgs) Handles cmdSwBranch.Click
        ' Changing branch is refused while a record is being added or edited, so an unsaved entry
        ' cannot be reloaded under a different branch.
        If AddMode > 0 Then Exit Sub
        Dim M_Select As String = ""
        M_Select = HelpModule.HelpShow("brancode", Me.Name, brancode.Text, "brancode", "")
        If Len(Trim(M_Select)) > 0 Then
            brancode.Text = M_Select
            Call InitReco()
        End If
    End Sub

    Private Sub corrcode_TextChanged(sender As Object, e As EventArgs) Handles corrcode.TextChanged

    End Sub

    ''' <summary>
    ''' Editing the cheque amount changes diffcheqcoll and netdiff, so all totals are recomputed on
    ''' each keystroke.
    ''' </summary>
    Private Sub cheqamnt_TextChanged(sender As Object, e As EventArgs) Handles cheqamnt.TextChanged
        If AddMode < 1 Then Exit Sub
        Call RefrTotal()
    End Sub
    ''' <summary>
    ''' Rebuilds every footer total from the grid. Example with one row (invoice 10,000, discount
    ''' 500, tax 380, paid 9,000), a cheque of 9,500 and an advance of 200 checked: valueafterdisc
    ''' is 9,500, valueafterwhtax 9,120, invbal 120, diffcheqcoll 500 and netdiff 300.
    ''' </summary>
    Private Sub RefrTotal()
        ' Any statement that fails on a bad cell value is skipped and the loop carries on, so one
        ' unreadable cell drops out of its total instead of stopping the refresh.
        On Error Resume Next
        ' The text boxes act as running accumulators. They are zeroed here, and each row adds to
        ' them by reading them back through Val.
        discamnt.Text = 0
        invamnt.Text = 0
        paidamnt.Text = 0
        whtaxamnt.Text = 0

        For I = 0 To DataGridView1.Rows.Count - 1
            If IsDBNull(DataGridView1.Rows(I).Cells("invamnt").Value) Then
            Else
                ' Commas are stripped first because Val stops at the first comma: "1,250.50" would
                ' give 1, but after Replace it gives 1250.5.
                invamnt.Text = Val(invamnt.Text) + Val(Replace(DataGridView1.Rows(I).Cells("invamnt").Value, ",", ""))
            End If
            If IsDBNull(DataGridView1.Rows(I).Cells("discamnt").Value) Then
            Else
                discamnt.Text = Val(discamnt.Text) + Val(Replace(DataGridView1.Rows(I).Cells("discamnt").Value, ",", ""))
            End If
            If IsDBNull(DataGridView1.Rows(I).Cells("whtaxamnt").Value) Then
            Else
                whtaxamnt.Text = Val(whtaxamnt.Text) + Val(Replace(DataGridView1.Rows(I).Cells("whtaxamnt").Value, ",", ""))
            End If
            If IsDBNull(DataGridView1.Rows(I).Cells("paidamnt").Value) Then
            Else
                paidamnt.Text = Val(paidamnt.Text) + Val(Replace(DataGridView1.Rows(I).Cells("paidamnt").Value, ",", ""))
            End If
        Next
        valueafterdisc.Text = Val(invamnt.Text) - Val(discamnt.Text)
        valueafterwhtax.Text = Val(valueafterdisc.Text) - Val(whtaxamnt.Text)
        invbal.Text = Val(valueafterwhtax.Text) - Val(paidamnt.Text)
        diffcheqcoll.Text = Val(cheqamnt.Text) - Val(paidamnt.Text)
        netdiff.Text = Val(diffcheqcoll.Text)
        ' The advance is taken off netdiff only while the box is checked. When it is unchecked,
        ' advamnt is forced to 0 anyway.
        If chkAdvance.Checked Then
            netdiff.Text = Val(netdiff.Text) - Val(advamnt.Text)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Allocates the cheque amount to the invoice rows in grid order, paying each row in full until
    ''' the money runs out.
    ''' </summary>
    Private Sub DistAmount_Click(sender As Object, e As EventArgs) Handles DistAmount.Click
        If AddMode < 1 Then Exit Sub
        Call RefrTotal()
        Dim TAmount As Double = Val(cheqamnt.Text)
        ' Withholding tax and payments are cleared on every row and the totals refreshed first, so
        ' a second click starts from zero rather than adding to an earlier allocation.
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells("whtaxamnt").Value = 0
            DataGridView1.Rows(I).Cells("paidamnt").Value = 0
        Next
        Call RefrTotal()
        Application.DoEvents()
        For I = 0 To DataGridView1.Rows.Count - 1
            Dim WhtaxPct As Double = 0
            Dim ActGross As Double = 0
            Dim TaxAmnt As Double = 0

            DataGridView1.Rows(I).Cells("whtaxamnt").Value = 0
            WhtaxPct = Val(DataGridView1.Rows(I).Cells("whtaxpct").Value)
            TaxAmnt = Val(DataGridView1.Rows(I).Cells("whtaxamnt").Value)
            If WhtaxPct <> 0 Then
                ' Tax is taken on the value after discount, as in CellEndEdit, and rounded to
                ' whole units with Math.Round's default to-even rule. Example: 10,000 with no
                ' discount at 4.5% gives 450, so valueafterwhtax is 9,550; an exact 12.5 would
                ' round to 12.
                TaxAmnt = Math.Round(Val(DataGridView1.Rows(I).Cells("valueafterdisc").Value) * Calc_Divide(WhtaxPct, 100), 0)
                DataGridView1.Rows(I).Cells("whtaxamnt").Value = TaxAmnt
            End If
            DataGridView1.Rows(I).Cells("valueafterwhtax").Value = Val(DataGridView1.Rows(I).Cells("valueafterdisc").Value) - Val(DataGridView1.Rows(I).Cells("whtaxamnt").Value)

            ' ActGross is what the row can still absorb after discount and tax. TAmount is the
            ' part of the cheque not yet allocated.
            ActGross = Val(DataGridView1.Rows(I).Cells("valueafterwhtax").Value)
            DataGridView1.Rows(I).Cells("paidamnt").Value = 0
            ' Example: a cheque of 15,000 over rows worth 9,550 and 8,000 pays 9,550, leaving
            ' 5,450, which pays the second row in part with an invoice balance of 2,550. Once
            ' TAmount is 0, any later row with a non-negative value gets 0. Any surplus beyond all
            ' rows stays unallocated and shows up in diffcheqcoll.
            If ActGross >= TAmount Then
                DataGridView1.Rows(I).Cells("paidamnt").Value = TAmount
                TAmount = 0
            Else
                DataGridView1.Rows(I).Cells("paidamnt").Value = ActGross
                TAmount -= ActGross
            End If
            DataGridView1.Rows(I).Cells("invbal").Value = Val(DataGridView1.Rows(I).Cells("valueafterwhtax").Value) - Val(DataGridView1.Rows(I).Cells("paidamnt").Value)

            ' Lets the grid repaint row by row during the loop. It also lets other queued events
            ' run before the allocation finishes.
            Application.DoEvents()

        Next

        Application.DoEvents()
        ' The final refresh moves the new per-row tax and payment figures into the footer totals.
        Call RefrTotal()
    End Sub

    Private Sub advamnt_TextChanged(sender As Object, e As EventArgs) Handles advamnt.TextChanged
        If AddMode < 1 Then Exit Sub
        Call RefrTotal()
    End Sub

    Private Sub chkAdvance_CheckedChanged(sender As Object, e As EventArgs) Handles chkAdvance.CheckedChanged
        ' Toggling the advance only has an effect in add or edit mode.
        If AddMode < 1 Then Exit Sub
        advamnt.BackColor = IIf(advamnt.ReadOnly = True, Color.WhiteSmoke, Color.White)

        If chkAdvance.Checked = True Then
            advamnt.ReadOnly = False
            advamnt.BackColor = Color.White
        Else
            advamnt.ReadOnly = True
            advamnt.BackColor = Color.WhiteSmoke
            ' Setting the text to 0 also fires advamnt_TextChanged, which runs RefrTotal before
            ' the explicit call below.
            advamnt.Text = 0
        End If
        Call RefrTotal()
    End Sub

    ''' <summary>
    ''' Builds the eleven grid columns. Each column's Name is the key that RefrTotal and DistAmount
    ''' use in Cells(...), and its DataPropertyName binds it to the same-named field of any data
    ''' source. Computed columns are read-only and shaded WhiteSmoke. Discount, tax percent, tax
    ''' amount and payments are left editable on a white background.
    ''' </summary>
    Private Sub SetupGridView()
        Dim ChkBoxCol As New DataGridViewCheckBoxColumn
        With ChkBoxCol
            .HeaderText = "Selected"
            .Name = "Selected"
            .DataPropertyName = "Selected"
            .Width = 80
            .ReadOnly = False
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.BackColor = Color.White
            ' The Selected column stays in the grid for binding but is hidden from the user.
            .Visible = False
        End With
        Dim tranno As New DataGridViewTextBoxColumn
        With tranno
            .HeaderText = "#."
            .Name = "tranno"
            .DataPropertyName = "tranno"
            .Width = 35
            .ValueType = GetType(Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        Dim invno As New DataGridViewTextBoxColumn
        With invno
            .HeaderText = "InvoiceNo."
            .Name = "invno"
            .DataPropertyName = "invno"
            .Width = 90
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(String)
            .MaxInputLength = 50
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        ' The numeric column accepts decimals and minus signs. Fifteen input characters leaves
        ' room for large amounts with decimals.
        Dim invamnt As New DataGridViewNumericTextBoxColumn
        With invamnt
            .HeaderText = "Invoice Balance"
            .Name = "invamnt"
            .DataPropertyName = "invamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        Dim discamnt As New DataGridViewNumericTextBoxColumn
        With discamnt
            .HeaderText = "Discount"
            .Name = "discamnt"
            .DataPropertyName = "discamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        Dim colValueafterDisc As New DataGridViewNumericTextBoxColumn
        With colValueafterDisc
            .HeaderText = "Value AfterDisc"
            .Name = "ValueafterDisc"
            .DataPropertyName = "ValueafterDisc"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        Dim whtaxpct As New DataGridViewNumericTextBoxColumn
        With whtaxpct
            .HeaderText = "WH_Tax%"
            .Name = "whtaxpct"
            .DataPropertyName = "whtaxpct"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 55
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        Dim whtaxamnt As New DataGridViewNumericTextBoxColumn
        With whtaxamnt
            .HeaderText = "WH_Tax_Amount"
            .Name = "whtaxamnt"
            .DataPropertyName = "whtaxamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 70
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        Dim valueafterwhtax As New DataGridViewNumericTextBoxColumn
        With valueafterwhtax
            .HeaderText = "Bal-After-Tax"
            .Name = "valueafterwhtax"
            .DataPropertyName = "valueafterwhtax"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With
        Dim paidamnt As New DataGridViewNumericTextBoxColumn
        With paidamnt
            .HeaderText = "Payments"
            .Name = "paidamnt"
            .DataPropertyName = "paidamnt"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.White
        End With
        Dim invbal As New DataGridViewNumericTextBoxColumn
        With invbal
            .HeaderText = "Net Balance"
            .Name = "invbal"
            .DataPropertyName = "invbal"
            .AllowDecimal = True
            .AllowMinus = True
            .Width = 80
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.[True]
            .ValueType = GetType(Double)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        With DataGridView1
            ' Rows come only from the loaded invoices, so the user can neither add nor delete
            ' rows.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            ' Existing columns are cleared first so that calling this setup again does not
            ' duplicate them.
            .Columns.Clear()
            .Columns.Add(ChkBoxCol)
            .Columns.Add(tranno)
            .Columns.Add(invno)
            .Columns.Add(invamnt)
            .Columns.Add(discamnt)
            .Columns.Add(colValueafterDisc)
            .Columns.Add(whtaxpct)
            .Columns.Add(whtaxamnt)
            .Columns.Add(valueafterwhtax)
            .Columns.Add(paidamnt)
            .Columns.Add(invbal)
            .Refresh()
        End With
    End Sub

End Class
