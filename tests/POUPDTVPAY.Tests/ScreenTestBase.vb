<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from the same data in the test database and opens the screen as Sub Main
''' does. Dialogs are answered from a timer, as a user would answer them.
''' </summary>
Public MustInherit Class ScreenTestBase
    Implements IDisposable

    Protected Screen As POUpdtVPAY
    Protected Messages As New List(Of String)
    Private ReadOnly Unanswered As New List(Of String)
    Private ReadOnly timers As New List(Of Timer)

    Protected Sub New()
        MainModule.LoadSettings()
        Sql("delete from adposting; delete from adbranches; delete from glaccts; delete from glmast; delete from gltran; delete from gltranlink;
            insert into adposting values ('20261205');
            insert into adbranches values (1,'Head Office','1 Main Road','Lahore','042-111','TX-1'),(2,'North','','Multan','',null),(3,'South','','Karachi','',null);
            insert into glaccts values (1,'V001','Alpha Traders','VENDOR'),(1,'V002','Beta Supplies','VENDOR'),(1,'B001','Bank Current','BANK'),(1,'C001','Cash in Hand','CASH'),(2,'V009','Gamma North','VENDOR'),(2,'B001','Bank North','BANK');
            insert into gltranlink (brancode,vochtype,vochno,refno,dracctcode,cracctcode,dramount,cramount) values (1,'PV','000002','000002','V002','C001',300,300),
              (1,'PI','000001','INV1','','V001',0,6000),(1,'PI','000002','INV2','','V001',0,5000),(1,'PI','000003','INV3','','V002',0,10000),(2,'PI','000001','INV9','','V009',0,7000);
            insert into glmast (brancode,vochtype,vochno,vochdate,vendcode,corrcode,cheqno,cheqdate,cheqdrwn,cheqamnt,advamnt,iscancel) values
              (1,'PV','000001','2026-12-01','V001','B001','CH-1','2026-12-01','HBL',2000,0,0),
              (1,'PV','000002','2026-12-10','V002','C001','CH-2','2026-12-10','MCB',9500,300,0),
              (2,'PV','000001','2026-12-02','V009','B001','CH-7','2026-12-02','UBL',1000,0,0),
              (2,'PV','000002','2026-12-03','V009','B001','CH-8','2026-12-03','UBL',500,0,1);
            insert into gltran (brancode,vochtype,vochno,vochdate,tranno,trantype,acctcode,invno,refno,invamnt,discamnt,valueafterdisc,whtaxpct,whtaxamnt,valueafterwhtax,paidamnt,invbal,amount,drcrtype,drcrsign,dramount,cramount,iscancel) values
              (1,'PV','000001','2026-12-01',1,'INVOICEPAYMENT','V001','INV1','INV1',6000,0,6000,0,0,6000,2000,4000,2000,'DR',1,2000,0,0),
              (1,'PV','000001','2026-12-01',2,'CONTRA','B001','','000001',0,0,0,0,0,0,0,0,2000,'CR',-1,0,2000,0),
              (1,'PV','000002','2026-12-10',1,'INVOICEPAYMENT','V002','INV3','INV3',10000,200,9800,4.5,450,9350,9000,350,9650,'DR',1,9650,0,0),
              (1,'PV','000002','2026-12-10',2,'ADVANCE','V002','','000002',0,0,0,0,0,0,0,0,300,'DR',1,300,0,0),
              (1,'PV','000002','2026-12-10',3,'CONTRA','C001','','000002',0,0,0,0,0,0,0,0,9500,'CR',-1,0,9500,0),
              (2,'PV','000001','2026-12-02',1,'INVOICEPAYMENT','V009','INV9','INV9',7000,0,7000,0,0,7000,1000,6000,1000,'DR',1,1000,0,0),
              (2,'PV','000002','2026-12-03',1,'INVOICEPAYMENT','V009','INV9','INV9',7000,0,7000,0,0,7000,500,6500,500,'DR',1,500,0,1);")
    End Sub

    Protected Shared Sub Sql(ByVal text As String, ByVal ParamArray values() As Object)
        Assert.Equal("", DBFunctions.exec_sql(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, text, values))
    End Sub

    Protected Shared Function Item(ByVal text As String, ByVal ParamArray values() As Object) As String
        Return DBFunctions.getitem(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, text, values)
    End Function

    ''' <summary>Opens the screen on a branch as Sub Main does with that branch in App.config.</summary>
    Protected Sub Start(Optional ByVal branch As String = "1")
        MainModule.sBranCode = branch
        Screen = New POUpdtVPAY
        ' A dialog that no test answers is closed after a few seconds and fails the test.
        Dim seen As New Dictionary(Of Form, Integer)
        Dim watchdog As New Timer With {.Interval = 500}
        AddHandler watchdog.Tick, Sub()
                                      For Each dlg As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                          seen(dlg) = If(seen.ContainsKey(dlg), seen(dlg), 0) + 1
                                          If seen(dlg) < 6 Then Continue For
                                          Unanswered.Add(dlg.Text & " " & MessageText(dlg))
                                          dlg.Close()
                                      Next
                                  End Sub
        timers.Add(watchdog)
        watchdog.Start()
        Screen.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next dialogs in turn: each action gets the dialog once it is open. Messages
    ''' keeps the text of each message box and the title of each other dialog.
    ''' </summary>
    Protected Sub Answer(ByVal ParamArray actions() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(actions)
        Dim last As Form = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal AndAlso o IsNot last)
                               If dlg Is Nothing Then Exit Sub
                               last = dlg
                               Messages.Add(If(MessageText(dlg), dlg.Text))
                               Dim act As Action(Of Form) = queue.Dequeue()
                               If queue.Count = 0 Then t.Stop()
                               act(dlg)
                           End Sub
        timers.Add(t)
        t.Start()
    End Sub

    ''' <summary>A message box's text, which Mono keeps in msgbox_text; Nothing for other dialogs.</summary>
    Private Shared Function MessageText(ByVal dlg As Form) As String
        Return CStr(dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dlg))
    End Function

    ''' <summary>Presses the dialog's button of that caption.</summary>
    Protected Shared Function Press(ByVal caption As String) As Action(Of Form)
        Return Sub(dlg) AllControls(dlg).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Function

    Protected Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Double-clicks the help list's row whose first column is value; Nothing closes it.</summary>
    Protected Shared Function Pick(ByVal value As String) As Action(Of Form)
        Return Sub(dlg)
                   Dim grid As DataGridView = dlg.Controls.OfType(Of DataGridView)().First()
                   If value Is Nothing Then dlg.Close() : Exit Sub
                   Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value.ToString() = value)
                   grid.CurrentCell = row.Cells(0)
                   Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row.Index))
               End Sub
    End Function

    ''' <summary>Raises a control's event as the user's mouse or keyboard would.</summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    '''<summary>Types text into a grid cell and leaves it, as the user does.</summary>
    Protected Sub EditCell(ByVal row As Integer, ByVal column As String, ByVal text As String)
        With Screen.DataGridView1
            .CurrentCell = .Rows(row).Cells(column)
            .BeginEdit(True)
            .EditingControl.Text = text
            .EndEdit()
        End With
    End Sub

    '''<summary>The grid's values in one column, numbers without trailing zeros.</summary>
    Protected Function Column(ByVal name As String) As String()
        Return Screen.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) If(IsNumeric(r.Cells(name).Value), Val(r.Cells(name).Value).ToString(), CStr(r.Cells(name).Value))).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The screen goes first, so a dialog that its closing raises is still closed and counted.
        If Screen IsNot Nothing Then Screen.Dispose()
        For Each t As Timer In timers
            t.Stop()
        Next
        Assert.Empty(Unanswered)
    End Sub
End Class
