Partial Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POUpdtVPAY))
        Me.lblLine = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.txtMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSwBranch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNew = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSav = New System.Windows.Forms.ToolStripButton()
        Me.cmdRev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrnt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrev = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.valueafterdisc = New System.Windows.Forms.TextBox()
        Me.discamnt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.netdiff = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.invbal = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.valueafterwhtax = New System.Windows.Forms.TextBox()
        Me.whtaxamnt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.invamnt = New System.Windows.Forms.TextBox()
        Me.advamnt = New System.Windows.Forms.TextBox()
        Me.chkAdvance = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.diffcheqcoll = New System.Windows.Forms.TextBox()
        Me.paidamnt = New System.Windows.Forms.TextBox()
        Me.DistAmount = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cheqamnt = New System.Windows.Forms.TextBox()
        Me.cheqdate = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cheqdrwn = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cheqno = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ShowOutsInvc = New System.Windows.Forms.Button()
        Me.txtclosbal = New System.Windows.Forms.Label()
        Me.closbal = New System.Windows.Forms.TextBox()
        Me.h_corrcode = New System.Windows.Forms.Button()
        Me.txtcorrcode = New System.Windows.Forms.Label()
        Me.corrcode = New System.Windows.Forms.TextBox()
        Me.corrdesc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.brancode = New System.Windows.Forms.TextBox()
        Me.h_vendcode = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.vendcode = New System.Windows.Forms.TextBox()
        Me.vendname = New System.Windows.Forms.TextBox()
        Me.linkvochno = New System.Windows.Forms.TextBox()
        Me.isCancel = New System.Windows.Forms.Label()
        Me.vochdate = New System.Windows.Forms.DateTimePicker()
        Me.vochtype = New System.Windows.Forms.TextBox()
        Me.vochno = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Navy
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(1488, 4)
        Me.lblLine.TabIndex = 1
        Me.lblLine.Text = "Label1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 744)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 19, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(1488, 26)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtMessage
        '
        Me.txtMessage.ForeColor = System.Drawing.Color.Red
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(67, 20)
        Me.txtMessage.Text = "Message"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 4)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1488, 28)
        Me.MenuStrip.TabIndex = 6
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(46, 24)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(191, 26)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(188, 6)
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(191, 26)
        Me.ExitToolStripMenuItem2.Text = "E&xit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(47, 24)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSwBranch, Me.ToolStripSeparator7, Me.cmdNew, Me.cmdEdt, Me.ToolStripSeparator1, Me.cmdSav, Me.cmdRev, Me.ToolStripSeparator2, Me.cmdDel, Me.ToolStripSeparator3, Me.cmdFind, Me.ToolStripSeparator5, Me.cmdPrnt, Me.ToolStripSeparator10, Me.cmdPrev, Me.cmdNext, Me.ToolStripSeparator4, Me.cmdExt, Me.ToolStripSeparator6})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 32)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1488, 51)
        Me.ToolStrip.TabIndex = 7
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'cmdSwBranch
        '
        Me.cmdSwBranch.Image = CType(resources.GetObject("cmdSwBranch.Image"), System.Drawing.Image)
        Me.cmdSwBranch.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSwBranch.Name = "cmdSwBranch"
        Me.cmdSwBranch.Size = New System.Drawing.Size(105, 48)
        Me.cmdSwBranch.Tag = "F01-03"
        Me.cmdSwBranch.Text = "S&witch Branch"
        Me.cmdSwBranch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 51)
        '
        'cmdNew
        '
        Me.cmdNew.AutoSize = False
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(40, 33)
        Me.cmdNew.Tag = "F01-08"
        Me.cmdNew.Text = "&New"
        Me.cmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdt
        '
        Me.cmdEdt.AutoSize = False
        Me.cmdEdt.Image = CType(resources.GetObject("cmdEdt.Image"), System.Drawing.Image)
        Me.cmdEdt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdt.Name = "cmdEdt"
        Me.cmdEdt.Size = New System.Drawing.Size(40, 33)
        Me.cmdEdt.Text = "&Edit"
        Me.cmdEdt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 51)
        '
        'cmdSav
        '
        Me.cmdSav.AutoSize = False
        Me.cmdSav.Image = CType(resources.GetObject("cmdSav.Image"), System.Drawing.Image)
        Me.cmdSav.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSav.Name = "cmdSav"
        Me.cmdSav.Size = New System.Drawing.Size(40, 33)
        Me.cmdSav.Tag = "F01-04"
        Me.cmdSav.Text = "&Save"
        Me.cmdSav.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdRev
        '
        Me.cmdRev.AutoSize = False
        Me.cmdRev.Image = CType(resources.GetObject("cmdRev.Image"), System.Drawing.Image)
        Me.cmdRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRev.Name = "cmdRev"
        Me.cmdRev.Size = New System.Drawing.Size(40, 33)
        Me.cmdRev.Tag = "F01-06"
        Me.cmdRev.Text = "&Undo"
        Me.cmdRev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 51)
        '
        'cmdDel
        '
        Me.cmdDel.AutoSize = False
        Me.cmdDel.Image = CType(resources.GetObject("cmdDel.Image"), System.Drawing.Image)
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(40, 33)
        Me.cmdDel.Tag = "E01-02"
        Me.cmdDel.Text = "&Delete"
        Me.cmdDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 51)
        '
        'cmdFind
        '
        Me.cmdFind.AutoSize = False
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(40, 33)
        Me.cmdFind.Tag = "F01-02"
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 51)
        '
        'cmdPrnt
        '
        Me.cmdPrnt.AutoSize = False
        Me.cmdPrnt.Image = CType(resources.GetObject("cmdPrnt.Image"), System.Drawing.Image)
        Me.cmdPrnt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdPrnt.Name = "cmdPrnt"
        Me.cmdPrnt.Size = New System.Drawing.Size(40, 33)
        Me.cmdPrnt.Tag = "F01-08"
        Me.cmdPrnt.Text = "&Print"
        Me.cmdPrnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 51)
        '
        'cmdPrev
        '
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(68, 48)
        Me.cmdPrev.Text = "P&revious"
        Me.cmdPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(44, 48)
        Me.cmdNext.Text = "Nex&t"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 51)
        '
        'cmdExt
        '
        Me.cmdExt.AutoSize = False
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(40, 33)
        Me.cmdExt.Tag = "F01-03"
        Me.cmdExt.Text = "&Close"
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 51)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 83)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1488, 661)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1480, 632)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Transaction"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Lavender
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.valueafterdisc)
        Me.Panel4.Controls.Add(Me.discamnt)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.netdiff)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.invbal)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.valueafterwhtax)
        Me.Panel4.Controls.Add(Me.whtaxamnt)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.invamnt)
        Me.Panel4.Controls.Add(Me.advamnt)
        Me.Panel4.Controls.Add(Me.chkAdvance)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.diffcheqcoll)
        Me.Panel4.Controls.Add(Me.paidamnt)
        Me.Panel4.Controls.Add(Me.DistAmount)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.cheqamnt)
        Me.Panel4.Controls.Add(Me.cheqdate)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.cheqdrwn)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.cheqno)
        Me.Panel4.Controls.Add(Me.DataGridView1)
        Me.Panel4.Controls.Add(Me.ShowOutsInvc)
        Me.Panel4.Controls.Add(Me.txtclosbal)
        Me.Panel4.Controls.Add(Me.closbal)
        Me.Panel4.Controls.Add(Me.h_corrcode)
        Me.Panel4.Controls.Add(Me.txtcorrcode)
        Me.Panel4.Controls.Add(Me.corrcode)
        Me.Panel4.Controls.Add(Me.corrdesc)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.brancode)
        Me.Panel4.Controls.Add(Me.h_vendcode)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.vendcode)
        Me.Panel4.Controls.Add(Me.vendname)
        Me.Panel4.Controls.Add(Me.linkvochno)
        Me.Panel4.Controls.Add(Me.isCancel)
        Me.Panel4.Controls.Add(Me.vochdate)
        Me.Panel4.Controls.Add(Me.vochtype)
        Me.Panel4.Controls.Add(Me.vochno)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1472, 624)
        Me.Panel4.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(1150, 315)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 16)
        Me.Label14.TabIndex = 424
        Me.Label14.Text = "Value after Discount"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1179, 284)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 16)
        Me.Label10.TabIndex = 423
        Me.Label10.Text = "Less : Discount"
        '
        'valueafterdisc
        '
        Me.valueafterdisc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.valueafterdisc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.valueafterdisc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.valueafterdisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.valueafterdisc.Location = New System.Drawing.Point(1293, 309)
        Me.valueafterdisc.Margin = New System.Windows.Forms.Padding(4)
        Me.valueafterdisc.MaxLength = 25
        Me.valueafterdisc.Name = "valueafterdisc"
        Me.valueafterdisc.ReadOnly = True
        Me.valueafterdisc.Size = New System.Drawing.Size(168, 26)
        Me.valueafterdisc.TabIndex = 422
        Me.valueafterdisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'discamnt
        '
        Me.discamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.discamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.discamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.discamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.discamnt.Location = New System.Drawing.Point(1293, 278)
        Me.discamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.discamnt.MaxLength = 25
        Me.discamnt.Name = "discamnt"
        Me.discamnt.ReadOnly = True
        Me.discamnt.Size = New System.Drawing.Size(168, 26)
        Me.discamnt.TabIndex = 421
        Me.discamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1180, 588)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 16)
        Me.Label3.TabIndex = 419
        Me.Label3.Text = "Net Difference"
        '
        'netdiff
        '
        Me.netdiff.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.netdiff.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.netdiff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.netdiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.netdiff.Location = New System.Drawing.Point(1293, 582)
        Me.netdiff.Margin = New System.Windows.Forms.Padding(4)
        Me.netdiff.MaxLength = 25
        Me.netdiff.Name = "netdiff"
        Me.netdiff.ReadOnly = True
        Me.netdiff.Size = New System.Drawing.Size(166, 26)
        Me.netdiff.TabIndex = 420
        Me.netdiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1173, 476)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 16)
        Me.Label12.TabIndex = 418
        Me.Label12.Text = "Invoice Balance"
        '
        'invbal
        '
        Me.invbal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.invbal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.invbal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.invbal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.invbal.Location = New System.Drawing.Point(1293, 470)
        Me.invbal.Margin = New System.Windows.Forms.Padding(4)
        Me.invbal.MaxLength = 25
        Me.invbal.Name = "invbal"
        Me.invbal.ReadOnly = True
        Me.invbal.Size = New System.Drawing.Size(166, 26)
        Me.invbal.TabIndex = 417
        Me.invbal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1181, 444)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 16)
        Me.Label11.TabIndex = 416
        Me.Label11.Text = "Total Paid"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1106, 394)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 16)
        Me.Label9.TabIndex = 414
        Me.Label9.Text = "Value after Withholding Tax"
        '
        'valueafterwhtax
        '
        Me.valueafterwhtax.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.valueafterwhtax.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.valueafterwhtax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.valueafterwhtax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.valueafterwhtax.Location = New System.Drawing.Point(1293, 388)
        Me.valueafterwhtax.Margin = New System.Windows.Forms.Padding(4)
        Me.valueafterwhtax.MaxLength = 25
        Me.valueafterwhtax.Name = "valueafterwhtax"
        Me.valueafterwhtax.ReadOnly = True
        Me.valueafterwhtax.Size = New System.Drawing.Size(166, 26)
        Me.valueafterwhtax.TabIndex = 413
        Me.valueafterwhtax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'whtaxamnt
        '
        Me.whtaxamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.whtaxamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.whtaxamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.whtaxamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.whtaxamnt.Location = New System.Drawing.Point(1293, 354)
        Me.whtaxamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.whtaxamnt.MaxLength = 25
        Me.whtaxamnt.Name = "whtaxamnt"
        Me.whtaxamnt.ReadOnly = True
        Me.whtaxamnt.Size = New System.Drawing.Size(168, 26)
        Me.whtaxamnt.TabIndex = 411
        Me.whtaxamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1178, 242)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 16)
        Me.Label7.TabIndex = 408
        Me.Label7.Text = "Invoice Amount"
        '
        'invamnt
        '
        Me.invamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.invamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.invamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.invamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.invamnt.Location = New System.Drawing.Point(1293, 236)
        Me.invamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.invamnt.MaxLength = 25
        Me.invamnt.Name = "invamnt"
        Me.invamnt.ReadOnly = True
        Me.invamnt.Size = New System.Drawing.Size(168, 26)
        Me.invamnt.TabIndex = 409
        Me.invamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'advamnt
        '
        Me.advamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.advamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.advamnt.BackColor = System.Drawing.Color.White
        Me.advamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.advamnt.Location = New System.Drawing.Point(1293, 548)
        Me.advamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.advamnt.MaxLength = 25
        Me.advamnt.Name = "advamnt"
        Me.advamnt.Size = New System.Drawing.Size(168, 26)
        Me.advamnt.TabIndex = 407
        Me.advamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAdvance
        '
        Me.chkAdvance.AutoSize = True
        Me.chkAdvance.Location = New System.Drawing.Point(1193, 553)
        Me.chkAdvance.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAdvance.Name = "chkAdvance"
        Me.chkAdvance.Size = New System.Drawing.Size(83, 20)
        Me.chkAdvance.TabIndex = 406
        Me.chkAdvance.Text = "Advance"
        Me.chkAdvance.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1122, 519)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 16)
        Me.Label6.TabIndex = 401
        Me.Label6.Text = "Diff (Cheque - Paid)"
        '
        'diffcheqcoll
        '
        Me.diffcheqcoll.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.diffcheqcoll.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.diffcheqcoll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.diffcheqcoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.diffcheqcoll.Location = New System.Drawing.Point(1293, 514)
        Me.diffcheqcoll.Margin = New System.Windows.Forms.Padding(4)
        Me.diffcheqcoll.MaxLength = 25
        Me.diffcheqcoll.Name = "diffcheqcoll"
        Me.diffcheqcoll.ReadOnly = True
        Me.diffcheqcoll.Size = New System.Drawing.Size(166, 26)
        Me.diffcheqcoll.TabIndex = 402
        Me.diffcheqcoll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'paidamnt
        '
        Me.paidamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.paidamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.paidamnt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.paidamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paidamnt.Location = New System.Drawing.Point(1293, 438)
        Me.paidamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.paidamnt.MaxLength = 25
        Me.paidamnt.Name = "paidamnt"
        Me.paidamnt.ReadOnly = True
        Me.paidamnt.Size = New System.Drawing.Size(166, 26)
        Me.paidamnt.TabIndex = 400
        Me.paidamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DistAmount
        '
        Me.DistAmount.AutoSize = True
        Me.DistAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DistAmount.Location = New System.Drawing.Point(1293, 198)
        Me.DistAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.DistAmount.Name = "DistAmount"
        Me.DistAmount.Size = New System.Drawing.Size(169, 37)
        Me.DistAmount.TabIndex = 398
        Me.DistAmount.Text = "Auto-Distribute"
        Me.DistAmount.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.DistAmount.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1145, 174)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 16)
        Me.Label2.TabIndex = 396
        Me.Label2.Text = "Cheque Amount Rs."
        '
        'cheqamnt
        '
        Me.cheqamnt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cheqamnt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cheqamnt.BackColor = System.Drawing.Color.White
        Me.cheqamnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cheqamnt.Location = New System.Drawing.Point(1293, 167)
        Me.cheqamnt.Margin = New System.Windows.Forms.Padding(4)
        Me.cheqamnt.MaxLength = 25
        Me.cheqamnt.Name = "cheqamnt"
        Me.cheqamnt.Size = New System.Drawing.Size(168, 26)
        Me.cheqamnt.TabIndex = 397
        Me.cheqamnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cheqdate
        '
        Me.cheqdate.CustomFormat = "dd/MMM/yyyy"
        Me.cheqdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cheqdate.Location = New System.Drawing.Point(1184, 106)
        Me.cheqdate.Margin = New System.Windows.Forms.Padding(4)
        Me.cheqdate.Name = "cheqdate"
        Me.cheqdate.Size = New System.Drawing.Size(136, 22)
        Me.cheqdate.TabIndex = 394
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(1065, 142)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 16)
        Me.Label15.TabIndex = 393
        Me.Label15.Text = "Bank Drawn On"
        '
        'cheqdrwn
        '
        Me.cheqdrwn.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cheqdrwn.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cheqdrwn.BackColor = System.Drawing.Color.White
        Me.cheqdrwn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cheqdrwn.Location = New System.Drawing.Point(1184, 135)
        Me.cheqdrwn.Margin = New System.Windows.Forms.Padding(4)
        Me.cheqdrwn.MaxLength = 25
        Me.cheqdrwn.Name = "cheqdrwn"
        Me.cheqdrwn.Size = New System.Drawing.Size(274, 26)
        Me.cheqdrwn.TabIndex = 395
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(1136, 110)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 16)
        Me.Label13.TabIndex = 392
        Me.Label13.Text = "Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1104, 76)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 391
        Me.Label5.Text = "Cheque #"
        '
        'cheqno
        '
        Me.cheqno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cheqno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cheqno.BackColor = System.Drawing.Color.White
        Me.cheqno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cheqno.Location = New System.Drawing.Point(1184, 70)
        Me.cheqno.Margin = New System.Windows.Forms.Padding(4)
        Me.cheqno.MaxLength = 25
        Me.cheqno.Name = "cheqno"
        Me.cheqno.Size = New System.Drawing.Size(274, 26)
        Me.cheqno.TabIndex = 390
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(16, 174)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.Size = New System.Drawing.Size(1031, 436)
        Me.DataGridView1.TabIndex = 389
        '
        'ShowOutsInvc
        '
        Me.ShowOutsInvc.AutoSize = True
        Me.ShowOutsInvc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShowOutsInvc.Location = New System.Drawing.Point(530, 133)
        Me.ShowOutsInvc.Margin = New System.Windows.Forms.Padding(4)
        Me.ShowOutsInvc.Name = "ShowOutsInvc"
        Me.ShowOutsInvc.Size = New System.Drawing.Size(283, 37)
        Me.ShowOutsInvc.TabIndex = 388
        Me.ShowOutsInvc.Text = "Show Outstanding Invoices"
        Me.ShowOutsInvc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ShowOutsInvc.UseVisualStyleBackColor = False
        '
        'txtclosbal
        '
        Me.txtclosbal.AutoSize = True
        Me.txtclosbal.Location = New System.Drawing.Point(247, 46)
        Me.txtclosbal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtclosbal.Name = "txtclosbal"
        Me.txtclosbal.Size = New System.Drawing.Size(63, 16)
        Me.txtclosbal.TabIndex = 330
        Me.txtclosbal.Text = "Balance :"
        Me.txtclosbal.Visible = False
        '
        'closbal
        '
        Me.closbal.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.closbal.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.closbal.BackColor = System.Drawing.SystemColors.Control
        Me.closbal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.closbal.Location = New System.Drawing.Point(323, 41)
        Me.closbal.Margin = New System.Windows.Forms.Padding(4)
        Me.closbal.MaxLength = 25
        Me.closbal.Name = "closbal"
        Me.closbal.ReadOnly = True
        Me.closbal.Size = New System.Drawing.Size(198, 26)
        Me.closbal.TabIndex = 329
        Me.closbal.TabStop = False
        Me.closbal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.closbal.Visible = False
        '
        'h_corrcode
        '
        Me.h_corrcode.BackColor = System.Drawing.Color.DarkGray
        Me.h_corrcode.Location = New System.Drawing.Point(167, 41)
        Me.h_corrcode.Margin = New System.Windows.Forms.Padding(4)
        Me.h_corrcode.Name = "h_corrcode"
        Me.h_corrcode.Size = New System.Drawing.Size(28, 28)
        Me.h_corrcode.TabIndex = 326
        Me.h_corrcode.TabStop = False
        Me.h_corrcode.Text = ">"
        Me.h_corrcode.UseVisualStyleBackColor = False
        '
        'txtcorrcode
        '
        Me.txtcorrcode.AutoSize = True
        Me.txtcorrcode.Location = New System.Drawing.Point(16, 20)
        Me.txtcorrcode.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtcorrcode.Name = "txtcorrcode"
        Me.txtcorrcode.Size = New System.Drawing.Size(166, 16)
        Me.txtcorrcode.TabIndex = 328
        Me.txtcorrcode.Text = "Collection A/c (Cash/Bank)"
        Me.txtcorrcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'corrcode
        '
        Me.corrcode.AcceptsReturn = True
        Me.corrcode.AcceptsTab = True
        Me.corrcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.corrcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.corrcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.corrcode.Location = New System.Drawing.Point(16, 41)
        Me.corrcode.Margin = New System.Windows.Forms.Padding(4)
        Me.corrcode.MaxLength = 15
        Me.corrcode.Name = "corrcode"
        Me.corrcode.Size = New System.Drawing.Size(150, 26)
        Me.corrcode.TabIndex = 325
        '
        'corrdesc
        '
        Me.corrdesc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.corrdesc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.corrdesc.Enabled = False
        Me.corrdesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.corrdesc.Location = New System.Drawing.Point(16, 70)
        Me.corrdesc.Margin = New System.Windows.Forms.Padding(4)
        Me.corrdesc.MaxLength = 0
        Me.corrdesc.Name = "corrdesc"
        Me.corrdesc.ReadOnly = True
        Me.corrdesc.Size = New System.Drawing.Size(504, 26)
        Me.corrdesc.TabIndex = 327
        Me.corrdesc.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 142)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 16)
        Me.Label16.TabIndex = 315
        Me.Label16.Text = "Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1065, 46)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 17)
        Me.Label4.TabIndex = 309
        Me.Label4.Text = "Document Date"
        '
        'brancode
        '
        Me.brancode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.brancode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.brancode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brancode.Location = New System.Drawing.Point(1184, 12)
        Me.brancode.Margin = New System.Windows.Forms.Padding(4)
        Me.brancode.MaxLength = 0
        Me.brancode.Name = "brancode"
        Me.brancode.ReadOnly = True
        Me.brancode.Size = New System.Drawing.Size(54, 23)
        Me.brancode.TabIndex = 308
        Me.brancode.TabStop = False
        '
        'h_vendcode
        '
        Me.h_vendcode.BackColor = System.Drawing.Color.DarkGray
        Me.h_vendcode.Location = New System.Drawing.Point(244, 105)
        Me.h_vendcode.Margin = New System.Windows.Forms.Padding(4)
        Me.h_vendcode.Name = "h_vendcode"
        Me.h_vendcode.Size = New System.Drawing.Size(28, 28)
        Me.h_vendcode.TabIndex = 301
        Me.h_vendcode.TabStop = False
        Me.h_vendcode.Text = ">"
        Me.h_vendcode.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 110)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 303
        Me.Label1.Text = "Vendor Id"
        '
        'vendcode
        '
        Me.vendcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.vendcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.vendcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vendcode.Location = New System.Drawing.Point(109, 105)
        Me.vendcode.Margin = New System.Windows.Forms.Padding(4)
        Me.vendcode.MaxLength = 15
        Me.vendcode.Name = "vendcode"
        Me.vendcode.Size = New System.Drawing.Size(135, 26)
        Me.vendcode.TabIndex = 300
        '
        'vendname
        '
        Me.vendname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.vendname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.vendname.BackColor = System.Drawing.Color.Lavender
        Me.vendname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vendname.ForeColor = System.Drawing.Color.Black
        Me.vendname.Location = New System.Drawing.Point(109, 137)
        Me.vendname.Margin = New System.Windows.Forms.Padding(4)
        Me.vendname.MaxLength = 0
        Me.vendname.Multiline = True
        Me.vendname.Name = "vendname"
        Me.vendname.Size = New System.Drawing.Size(411, 24)
        Me.vendname.TabIndex = 302
        Me.vendname.TabStop = False
        '
        'linkvochno
        '
        Me.linkvochno.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.linkvochno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.linkvochno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkvochno.Location = New System.Drawing.Point(595, 9)
        Me.linkvochno.Margin = New System.Windows.Forms.Padding(4)
        Me.linkvochno.MaxLength = 0
        Me.linkvochno.Name = "linkvochno"
        Me.linkvochno.ReadOnly = True
        Me.linkvochno.Size = New System.Drawing.Size(75, 23)
        Me.linkvochno.TabIndex = 299
        Me.linkvochno.TabStop = False
        Me.linkvochno.Visible = False
        '
        'isCancel
        '
        Me.isCancel.AutoSize = True
        Me.isCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.isCancel.ForeColor = System.Drawing.Color.Red
        Me.isCancel.Location = New System.Drawing.Point(421, 12)
        Me.isCancel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.isCancel.Name = "isCancel"
        Me.isCancel.Size = New System.Drawing.Size(144, 17)
        Me.isCancel.TabIndex = 298
        Me.isCancel.Text = "<< CANCELLED >>"
        Me.isCancel.Visible = False
        '
        'vochdate
        '
        Me.vochdate.CustomFormat = "dd/MMM/yyyy"
        Me.vochdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.vochdate.Location = New System.Drawing.Point(1184, 42)
        Me.vochdate.Margin = New System.Windows.Forms.Padding(4)
        Me.vochdate.Name = "vochdate"
        Me.vochdate.Size = New System.Drawing.Size(146, 22)
        Me.vochdate.TabIndex = 293
        '
        'vochtype
        '
        Me.vochtype.BackColor = System.Drawing.Color.WhiteSmoke
        Me.vochtype.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vochtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vochtype.Location = New System.Drawing.Point(1246, 12)
        Me.vochtype.Margin = New System.Windows.Forms.Padding(4)
        Me.vochtype.MaxLength = 0
        Me.vochtype.Name = "vochtype"
        Me.vochtype.ReadOnly = True
        Me.vochtype.Size = New System.Drawing.Size(64, 23)
        Me.vochtype.TabIndex = 295
        Me.vochtype.TabStop = False
        '
        'vochno
        '
        Me.vochno.BackColor = System.Drawing.Color.WhiteSmoke
        Me.vochno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vochno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vochno.Location = New System.Drawing.Point(1317, 12)
        Me.vochno.Margin = New System.Windows.Forms.Padding(4)
        Me.vochno.MaxLength = 0
        Me.vochno.Name = "vochno"
        Me.vochno.ReadOnly = True
        Me.vochno.Size = New System.Drawing.Size(144, 23)
        Me.vochno.TabIndex = 296
        Me.vochno.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1075, 21)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 17)
        Me.Label8.TabIndex = 294
        Me.Label8.Text = "Document No."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(1135, 360)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(141, 16)
        Me.Label17.TabIndex = 425
        Me.Label17.Text = "Less : Withholding Tax"
        '
        'POUpdtVPAY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(1488, 770)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblLine)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "POUpdtVPAY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
