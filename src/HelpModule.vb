''' <summary>
''' Lookup lists: a modal grid of rows from the database; the user picks one by double-click or
''' Enter, and HelpShow returns that row's returnField as text, "" when closed without a pick.
''' </summary>
Module HelpModule
    ''' <summary>
    ''' Queries lookup rows for helpName within the caller's branch, shows them in a modal grid
    ''' built on the spot, and returns the chosen returnField. Double-click and Enter both run one
    ''' pick routine that stores the value in a captured local and closes the dialog with OK.
    ''' </summary>
    Public Function HelpShow(ByVal helpName As String, ByVal formName As String, ByVal text As String, ByVal returnField As String, ByVal cond As String) As String
        ' Vouchers and accounts are those of the calling screen's branch.
        Dim mbrancode As Double = 0
        Dim caller As Form = Application.OpenForms(formName)
        ' Val turns non-numeric branch text into 0; with no open caller the branch stays 0.
        If caller IsNot Nothing Then mbrancode = Val(caller.Controls.Find("brancode", True)(0).Text)
        Dim sql As String = ""
        Select Case helpName
            Case "vochno"
                ' @p1 takes the text argument; the entry screen's voucher lookup passes the
                ' voucher type there.
                sql = "select vochno,vochdate,vendcode,cheqno,cheqamnt from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1"
            Case "brancode"
                ' The always-true 1=1 gives an optional condition a where clause to join.
                sql = "select brancode,brandesc,city from adbranches where 1=1"
            Case "vendcode"
                sql = "select acctcode,acctdesc from glaccts" & sYearTag & " where brancode=@p0 and accttype='VENDOR'"
            Case "bankcode"
                sql = "select acctcode,acctdesc from glaccts" & sYearTag & " where brancode=@p0 and accttype in ('CASH','BANK')"
        End Select
        ' The parentheses keep an "or" inside cond from escaping the branch filter.
        If Len(Trim(cond)) > 0 Then sql &= " and (" & cond & ")"
        ' Both values are bound as @p0 and @p1 even when the query uses fewer.
        Dim dt As DataTable = getdata(dsnCompType, dsnCompStr, sql & " order by 1", mbrancode, text)

        Dim picked As String = ""
        Using frm As New Form, grid As New DataGridView
            frm.Name = "HelpShow"
            frm.Text = "Select " & helpName
            frm.Size = New Size(640, 420)
            frm.StartPosition = FormStartPosition.CenterParent
            frm.KeyPreview = True
            grid.Dock = DockStyle.Fill
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grid.MultiSelect = False
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            grid.DataSource = dt
            frm.Controls.Add(grid)
            Dim pick = Sub()
                           If grid.CurrentRow Is Nothing Then Exit Sub
                           picked = grid.CurrentRow.Cells(returnField).Value.ToString()
                           frm.DialogResult = DialogResult.OK
                       End Sub
            ' Header cells report RowIndex -1, so double-clicking a header picks nothing.
            AddHandler grid.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then pick()
            AddHandler frm.KeyDown, Sub(s, e)
                                        If e.KeyCode <> Keys.Enter Then Exit Sub
                                        ' KeyPreview sends Enter to the form first; marking it
                                        ' handled keeps the grid from also moving down a row.
                                        e.Handled = True
                                        pick()
                                    End Sub
            ' The row of the code already typed is preselected.
            AddHandler frm.Shown, Sub(s, e)
                                      For Each row As DataGridViewRow In grid.Rows
                                          ' The loop does not stop at a match, so with duplicate
                                          ' codes the last one stays current.
                                          If row.Cells(returnField).Value.ToString() = text Then grid.CurrentCell = row.Cells(returnField)
                                      Next
                                  End Sub
            frm.ShowDialog()
        End Using
        Return picked
    End Function
End Module
