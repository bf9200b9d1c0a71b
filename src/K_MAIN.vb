' Declares the main Windows Forms window and its designer-placed members: a status strip, a serial
' port, a tab control holding table, graph, info and audit pages, and several data grids, panels
' and menu items. It also holds a few private fields of form-level state. The file contains only
' declarations and no methods, so control flow and call order come from whatever code handles the
' events of these members.
#Region "Imports"
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Compatibility
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class K_MAIN
    Inherits System.Windows.Forms.Form

#Region "Component Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 and OpenFileDialog are Public and declared without WithEvents. Handlers for their
    ''' events cannot be bound with Handles clauses and must be attached with AddHandler instead.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Declaring a field WithEvents lets methods of this class subscribe to it through Handles
    ''' clauses. Assigning a different control to such a field moves those subscriptions to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents sbUser As System.Windows.Forms.StatusStrip
    Friend WithEvents sbp_User As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Level As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Comm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Product As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbp_Filename As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' SerialPort raises DataReceived on a thread-pool thread, not on the UI thread. A handler that
    ''' touches any control of this form must marshal back through Invoke or BeginInvoke, or
    ''' WinForms raises a cross-thread error.
    ''' </summary>
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents TabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabTable As System.Windows.Forms.TabPage
    Friend WithEvents TabGraph As System.Windows.Forms.TabPage
    Friend WithEvents fgTable As System.Windows.Forms.DataGridView
    Friend WithEvents TabInfo As System.Windows.Forms.TabPage
    Friend WithEvents TabAudit As System.Windows.Forms.TabPage
    Friend WithEvents MnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_tab As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents fgAudit As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The audit columns are numbered 0 to 5 by name only. The order shown in fgAudit follows each
    ''' column's DisplayIndex, not these suffixes or the order of declaration.
    ''' </summary>
    Friend WithEvents cfgAudit_0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgAudit_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgAudit_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgAudit_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgAudit_4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgAudit_5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlProd_0 As System.Windows.Forms.Panel
    Friend WithEvents pnlProd_5 As System.Windows.Forms.Panel
    Friend WithEvents pnlProd_4 As System.Windows.Forms.Panel
    Friend WithEvents pnlProd_3 As System.Windows.Forms.Panel
    Friend WithEvents pnlProd_2 As System.Windows.Forms.Panel
    Friend WithEvents pnlProd_1 As System.Windows.Forms.Panel
    Friend WithEvents pnlComment As System.Windows.Forms.Panel
    Friend WithEvents lbDate As System.Windows.Forms.Label
    Friend WithEvents lbStatus As System.Windows.Forms.Label
    Friend WithEvents lbFile As System.Windows.Forms.Label
    Friend WithEvents MnuPressure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuHelp_E_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSep8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuHelp_D_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSep9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuHelp_E_Annex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pic_unlocked As System.Windows.Forms.PictureBox
    Friend WithEvents pic_locked As System.Windows.Forms.PictureBox
    Friend WithEvents MnuIO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuShowReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMaskSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSep11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSep12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlPlant As System.Windows.Forms.Panel
    Friend WithEvents pnlSite As System.Windows.Forms.Panel
    Friend WithEvents rep_graph_font As System.Windows.Forms.Label
    Friend WithEvents pnlTable As System.Windows.Forms.Panel
    ''' <summary>
    ''' cfgK1 to cfgK9 are nine text columns. A DataGridViewTextBoxColumn stores cell values as
    ''' Object, so numbers read back from them need explicit conversion under Option Strict.
    ''' </summary>
    Friend WithEvents cfgK1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgK9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MnuHelp_D_Annex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picPrint As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPmax As System.Windows.Forms.Panel
    Friend WithEvents pnldPdt As System.Windows.Forms.Panel
    Friend WithEvents pnlKmax As System.Windows.Forms.Panel
    Friend WithEvents pnlLEL As System.Windows.Forms.Panel
    Friend WithEvents pnlLOC As System.Windows.Forms.Panel
    Friend WithEvents pnlProc As System.Windows.Forms.Panel
    Friend WithEvents fgUsers As System.Windows.Forms.DataGridView
    Friend WithEvents cfgU0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgU1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgU2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MnuProcedures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuProcedures_current As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuProcedures_new As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cfgCurve As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' cfgCheck is the only checkbox column among these grid columns. Its cell values are Boolean,
    ''' or Nothing for a cell that was never set, rather than text, so code reading it must handle
    ''' both cases.
    ''' </summary>
    Friend WithEvents cfgCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cfgTest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgConc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgPm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgdPdt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgTv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgIE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgXPar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cfgComment As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Chk_dPdt is a standalone CheckBox; its Checked state is separate from the cfgdPdt grid
    ''' column declared just above.
    ''' </summary>
    Friend WithEvents Chk_dPdt As System.Windows.Forms.CheckBox
    Friend WithEvents MnuExtrapol As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "Variables"
    ''' <summary>
    ''' prev_psw is a Short, so any Integer assigned to it under Option Strict needs CShort. That
    ''' conversion throws OverflowException for values outside -32768 to 32767.
    ''' </summary>
    Private prev_psw As Short
    ''' <summary>
    ''' Until assigned, Edit_Txt holds Nothing rather than an empty string, and Edit_Tno, Edit_Col
    ''' and Edit_Row start at 0. Zero is also a valid DataGridView index, so these defaults cannot
    ''' by themselves mark an unset state.
    ''' </summary>
    Private Edit_Txt As String
    Private Edit_Tno As Integer
    Private Edit_Col As Integer
    Private Edit_Row As Integer
    ''' <summary>
    ''' iSerial_high and iSerial_low are kept as two separate Integer fields that both start at 0.
    ''' </summary>
    Private iSerial_high As Integer
    Private iSerial_low As Integer
    ''' <summary>
    ''' iUnit starts at 0 until code in this class assigns it.
    ''' </summary>
    Private iUnit As Integer

    'COMM TIMEOUT

#End Region

End Class
