Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    Private Sub POUpdtVPAY_Load(sender As Object, e As EventArgs) Handles Me.Load
        vochtype.Text = "PV"
        brancode.Text = sBranCode
        SetupGridView()
        Call InitReco()
    End Sub

    ''' <summary>
    ''' Loads voucher vochno of type vochtype in branch brancode into the screen; a blank or
    ''' unknown number loads the branch's last voucher, and a branch with none shows a blank
    ''' screen. The screen is left browsing.
    ''' </summary>
    Private Sub InitReco()
        AddMode = VariantType.Empty
        misErrors = VariantType.Empty
        MQuery = "select count(*) from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1 and vochno=@p2"
        If getitem(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text, vochno.Text) = "0" Then
            MQuery = "select max(vochno) from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1"
            vochno.Text = getitem(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text)
        End If
        MQuery = "select a.*,v.acctdesc as vendname,c.acctdesc as corrdesc from (glmast" & sYearTag & " a "
        MQuery &= "left join glaccts" & sYearTag & " v on v.brancode=a.brancode and v.acctcode=a.vendcode) "
        MQuery &= "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.corrcode "
        MQuery &= "where a.brancode=@p0 and a.vochtype=@p1 and a.vochno=@p2"
        Dim dt As DataTable = getdata(dsnCompType, dsnCompStr, MQuery, Val(brancode.Text), vochtype.Text, vochno.Text)
        Dim found As Boolean = dt.Rows.Count > 0
        Dim txt = Function(name As String) If(found AndAlso Not IsDBNull(dt.Rows(0).Item(name)), dt.Rows(0).Item(name).ToString(), "")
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
        chkAdvance.Checked = Val(advamnt.Text) <> 0
        isCancel.Visible = Val(txt("iscancel")) > 0
        PopDataGridView()
        DataGridView1.ReadOnly = True
        RefrTotal()
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        TabControl1.SelectedTab = TabPage1
        AddMode = 1
        misErrors = VariantType.Empty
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
        AddMode = 2
        DataGridView1.ReadOnly = False
    End Sub
End Class
