' Declares a Windows Forms window with a record toolbar and menu, a tabbed panel of voucher,
' vendor, cheque and amount fields with a grid, and per-instance state fields. Construction builds
' the controls through InitializeComponent. Dispose releases the components container before the
' base form tears down its window. The class-level fields start at their defaults, and each open
' window keeps its own values.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System
Imports DynamicPDF

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field below is Nothing until assigned, so InitializeComponent runs
    ''' first, before anything can touch a control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not during
            ' finalization, when other managed objects may already be gone. The Nothing check
            ' covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and child controls here, so it must run
            ' last, after the container has been handled.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses hook these controls. Assigning a new object to one of these
    ''' fields moves any such handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSav As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRev As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrnt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The voucher, vendor and cheque inputs declared after this are laid out inside TabPage1 and
    ''' Panel4 by whatever positions them.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents brancode As System.Windows.Forms.TextBox
    Friend WithEvents h_vendcode As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents vendcode As System.Windows.Forms.TextBox
    Friend WithEvents vendname As System.Windows.Forms.TextBox
    Friend WithEvents linkvochno As System.Windows.Forms.TextBox
    Friend WithEvents isCancel As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker always holds a valid Date, so vochdate and cheqdate can never be blank the
    ''' way the TextBox fields can be empty.
    ''' </summary>
    Friend WithEvents vochdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents vochtype As System.Windows.Forms.TextBox
    Friend WithEvents vochno As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdSwBranch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtclosbal As System.Windows.Forms.Label
    Friend WithEvents closbal As System.Windows.Forms.TextBox
    Friend WithEvents h_corrcode As System.Windows.Forms.Button
    Friend WithEvents txtcorrcode As System.Windows.Forms.Label
    Friend WithEvents corrcode As System.Windows.Forms.TextBox
    Friend WithEvents corrdesc As System.Windows.Forms.TextBox
    Friend WithEvents ShowOutsInvc As System.Windows.Forms.Button
    ''' <summary>
    ''' DataGridView1 holds no rows until a data source or rows are assigned.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cheqdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cheqdrwn As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cheqno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cheqamnt As System.Windows.Forms.TextBox
    Friend WithEvents DistAmount As System.Windows.Forms.Button
    Friend WithEvents paidamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents diffcheqcoll As System.Windows.Forms.TextBox
    Friend WithEvents advamnt As System.Windows.Forms.TextBox
    Friend WithEvents chkAdvance As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents whtaxamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents valueafterwhtax As System.Windows.Forms.TextBox
    Friend WithEvents invamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents invbal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents netdiff As System.Windows.Forms.TextBox
    Friend WithEvents valueafterdisc As System.Windows.Forms.TextBox
    Friend WithEvents discamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim fields are Private. The Integer counters and modes start at 0, and the
    ''' Strings and the DataTable start as Nothing unless initialized inline.
    ''' </summary>
    Dim ActiInit As Integer
    Dim CurRec As Integer
    Dim AddMode As Integer
    Dim misErrors As Integer
    Dim MQuery As String
    Dim MaxCode As Integer
    Dim CurrCode As Integer
    Dim mtranno As Integer
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String
    ''' <summary>
    ''' An unassigned Date field holds Date.MinValue (1 January 0001), not today's date.
    ''' </summary>
    Dim mCurrDate As Date
    ''' <summary>
    ''' The Alow permission flags default to False, so any check against them denies until something
    ''' sets them True.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' These defaults are set inline, so they hold before the constructor body runs. The Double
    ''' starts at 0 and the String starts empty rather than Nothing.
    ''' </summary>
    Dim mlocacode_defa As Double = 0
    Dim mlocadesc_defa As String = ""
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean
    ''' <summary>
    ''' Decimal keeps exact base-10 values, so 0 here compares equal to any Decimal zero without
    ''' rounding drift.
    ''' </summary>
    Dim mprojcode As Decimal = 0
    ''' <summary>
    ''' Starting as an empty String rather than Nothing lets string operations run on it without a
    ''' null check.
    ''' </summary>
    Dim mnotetypes As String = ""
End Class
