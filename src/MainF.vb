' Declares a designer-managed Windows Forms window with public dialog fields, a status bar with
' four panels, three data grids, and report and tool menu items. It also holds a few report
' counters and flags that keep state between calls on the same form instance.
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts
Imports System.Data.OleDb
Imports MYOB.AccountRight.SDK.Services

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class MainF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These Public fields carry no WithEvents, so no Handles clause can bind to their events.
    ''' </summary>
    Public ToolTip1 As ToolTip
    Public CdlgOpen As OpenFileDialog
    Public CdlgSave As SaveFileDialog
    Public CdlgFont As FontDialog
    Public CdlgColor As ColorDialog
    Public CdlgPrint As PrintDialog
    Public CdlSave As SaveFileDialog
    ''' <summary>
    ''' With WithEvents, methods marked Handles receive these controls' events, and assigning a new
    ''' object to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents StatusBar1 As StatusBar
    Friend WithEvents StatusBarPanel1 As StatusBarPanel
    Friend WithEvents StatusBarPanel2 As StatusBarPanel
    Friend WithEvents StatusBarPanel3 As StatusBarPanel
    Friend WithEvents StatusBarPanel4 As StatusBarPanel
    Friend WithEvents DGGroups As DataGridView
    Friend WithEvents DGReports As DataGridView
    Friend WithEvents DGInvoices As DataGridView
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents RptMBNotes As ToolStripMenuItem
    Friend WithEvents RptMBLabels As ToolStripMenuItem
    Friend WithEvents ReportMBEmails As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MnuCreateFile As ToolStripMenuItem
    Friend WithEvents MnuSetFormat As ToolStripMenuItem
    Friend WithEvents MnuChangeLists As ToolStripMenuItem
    Friend WithEvents RptMBAnnouncements As ToolStripMenuItem
    Friend WithEvents RptMBCards As ToolStripMenuItem
    Friend WithEvents RptCalendar As ToolStripMenuItem

    ''' <summary>
    ''' Short fields hold 16-bit values from -32768 to 32767 and start at zero.
    ''' </summary>
    Private Ex As Short
    Public ActiveReports As Short, iRptNbr As Short
    Public RptA25 As String, RptB25 As String, RptC25 As String
    Private NbrARFiles As Short
    ''' <summary>
    ''' Boolean fields start as False until code sets them.
    ''' </summary>
    Public ReportIsValid As Boolean
    Public ShowFavourites As Boolean
    Private SelectedRow As Short
End Class
