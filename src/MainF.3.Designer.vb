Partial Class MainF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainF))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCompany = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuData = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuLinks = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMBSeq = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuPrefs = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuReg = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDBase = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuSpecs = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDBValues = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEventS = New System.Windows.Forms.ToolStripMenuItem
        Me.EventMaint = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEditGroups = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEventAlloc = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEventSeq = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEventCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEventRename = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEventDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCr = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCRInv = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuInvRen = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAssoc = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMBList = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRenLst = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuReports = New System.Windows.Forms.ToolStripMenuItem
        Me.RptCalendar = New System.Windows.Forms.ToolStripMenuItem
        Me.RptEventList = New System.Windows.Forms.ToolStripMenuItem
        Me.RptEventParts = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBAddr = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBAnnouncements = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBAppl = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBFam = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBCards = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBCharges = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMbDate = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportMBEmails = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBEvents = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBLabels = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBList = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBNotes = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMbrQuik = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBPartn = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRAW = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRptRec = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRptRen = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBSet = New System.Windows.Forms.ToolStripMenuItem
        Me.RptMBIDent = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuChangeLists = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCreateFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuSetFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCredentials = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCredRpt = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCredSet = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuCredStat = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuContents = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDiagnostics = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.FrameGroups = New System.Windows.Forms.GroupBox
        Me.DGGroups = New System.Windows.Forms.DataGridView
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.CmdSelectGroupOption = New System.Windows.Forms.Button
        Me.CmdGroupNotes = New System.Windows.Forms.Button
        Me.FrameReports = New System.Windows.Forms.GroupBox
        Me.DGReports = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.CmdBtn1 = New System.Windows.Forms.Button
        Me.CmdBtn2 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Notes = New System.Windows.Forms.Button
        Me.CmdSelect = New System.Windows.Forms.Button
        Me.Sample = New System.Windows.Forms.Button
        Me.FrameMain = New System.Windows.Forms.GroupBox
        Me.CmdEvents = New System.Windows.Forms.Button
        Me.CmdData = New System.Windows.Forms.Button
        Me.CmdReports = New System.Windows.Forms.Button
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.CmdRptClose = New System.Windows.Forms.Button
        Me.CmdExit = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.UserCompany = New System.Windows.Forms.Label
        Me.FrameInvoices = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.InvSelect = New System.Windows.Forms.Button
        Me.InvNotes = New System.Windows.Forms.Button
        Me.DGInvoices = New System.Windows.Forms.DataGridView
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CdlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.CdlgSave = New System.Windows.Forms.SaveFileDialog
        Me.CdlgFont = New System.Windows.Forms.FontDialog
        Me.CdlgColor = New System.Windows.Forms.ColorDialog
        Me.CdlgPrint = New System.Windows.Forms.PrintDialog
        Me.CdlSave = New System.Windows.Forms.SaveFileDialog
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.MainMenu1.SuspendLayout()
        Me.FrameGroups.SuspendLayout()
        CType(Me.DGGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.FrameReports.SuspendLayout()
        CType(Me.DGReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrameMain.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameInvoices.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(18, 18)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuSetup, Me.MnuDBase, Me.MnuEventS, Me.MnuCr, Me.MnuReports, Me.ToolsToolStripMenuItem, Me.MnuCredentials, Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(750, 24)
        Me.MainMenu1.TabIndex = 23
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuBackup, Me.MnuExit})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(37, 20)
        Me.MnuFile.Text = "File"
        '
        'MnuBackup
        '
        Me.MnuBackup.Name = "MnuBackup"
        Me.MnuBackup.Size = New System.Drawing.Size(113, 22)
        Me.MnuBackup.Text = "Backup"
        '
        'MnuExit
        '
        Me.MnuExit.Name = "MnuExit"
        Me.MnuExit.Size = New System.Drawing.Size(113, 22)
        Me.MnuExit.Text = "Exit"
        '
        'MnuSetup
        '
        Me.MnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCompany, Me.MnuData, Me.MnuLinks, Me.MnuMBSeq, Me.MnuPrefs, Me.MnuReg})
        Me.MnuSetup.Name = "MnuSetup"
        Me.MnuSetup.Size = New System.Drawing.Size(49, 20)
        Me.MnuSetup.Text = "Setup"
        '
        'MnuCompany
        '
        Me.MnuCompany.Name = "MnuCompany"
        Me.MnuCompany.Size = New System.Drawing.Size(201, 22)
        Me.MnuCompany.Text = "Company Information"
        '
        'MnuData
        '
        Me.MnuData.Name = "MnuData"
        Me.MnuData.Size = New System.Drawing.Size(201, 22)
        Me.MnuData.Text = "MYOB Connection"
        '
        'MnuLinks
        '
        Me.MnuLinks.Name = "MnuLinks"
        Me.MnuLinks.Size = New System.Drawing.Size(201, 22)
        Me.MnuLinks.Text = "Linked Items"
        '
        'MnuMBSeq
        '
        Me.MnuMBSeq.Name = "MnuMBSeq"
        Me.MnuMBSeq.Size = New System.Drawing.Size(201, 22)
        Me.MnuMBSeq.Text = "Member Print Sequence"
        '
        'MnuPrefs
        '
        Me.MnuPrefs.Name = "MnuPrefs"
        Me.MnuPrefs.Size = New System.Drawing.Size(201, 22)
        Me.MnuPrefs.Text = "Preferences"
        '
        'MnuReg
        '
        Me.MnuReg.Name = "MnuReg"
        Me.MnuReg.Size = New System.Drawing.Size(201, 22)
        Me.MnuReg.Text = "Registration"
        '
        'MnuDBase
        '
        Me.MnuDBase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSpecs, Me.MnuDBValues})
        Me.MnuDBase.Name = "MnuDBase"
        Me.MnuDBase.Size = New System.Drawing.Size(67, 20)
        Me.MnuDBase.Text = "DataBase"
        '
        'MnuSpecs
        '
        Me.MnuSpecs.Name = "MnuSpecs"
        Me.MnuSpecs.Size = New System.Drawing.Size(155, 22)
        Me.MnuSpecs.Text = "Data Dictionary"
        '
        'MnuDBValues
        '
        Me.MnuDBValues.Name = "MnuDBValues"
        Me.MnuDBValues.Size = New System.Drawing.Size(155, 22)
        Me.MnuDBValues.Text = "Data Values"
        '
        'MnuEventS
        '
        Me.MnuEventS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EventMaint, Me.MnuEditGroups, Me.MnuEventAlloc, Me.MnuEventSeq, Me.MnuEventCopy, Me.MnuEventRename, Me.MnuEventDelete})
        Me.MnuEventS.Name = "MnuEventS"
        Me.MnuEventS.Size = New System.Drawing.Size(57, 20)
        Me.MnuEventS.Text = "Groups"
        '
        'EventMaint
        '
        Me.EventMaint.Name = "EventMaint"
        Me.EventMaint.Size = New System.Drawing.Size(219, 22)
        Me.EventMaint.Text = "Maintain Groups"
        '
        'MnuEditGroups
        '
        Me.MnuEditGroups.Name = "MnuEditGroups"
        Me.MnuEditGroups.Size = New System.Drawing.Size(219, 22)
        Me.MnuEditGroups.Text = "Edit Group Types"
        '
        'MnuEventAlloc
        '
        Me.MnuEventAlloc.Name = "MnuEventAlloc"
        Me.MnuEventAlloc.Size = New System.Drawing.Size(219, 22)
        Me.MnuEventAlloc.Text = "Allocate to Multiple Groups"
        '
        'MnuEventSeq
        '
        Me.MnuEventSeq.Name = "MnuEventSeq"
        Me.MnuEventSeq.Size = New System.Drawing.Size(219, 22)
        Me.MnuEventSeq.Text = "Group Print Sequence"
        '
        'MnuEventCopy
        '
        Me.MnuEventCopy.Name = "MnuEventCopy"
        Me.MnuEventCopy.Size = New System.Drawing.Size(219, 22)
        Me.MnuEventCopy.Text = "Copy a Group"
        '
        'MnuEventRename
        '
        Me.MnuEventRename.Name = "MnuEventRename"
        Me.MnuEventRename.Size = New System.Drawing.Size(219, 22)
        Me.MnuEventRename.Text = "Rename a Group"
        '
        'MnuEventDelete
        '
        Me.MnuEventDelete.Name = "MnuEventDelete"
        Me.MnuEventDelete.Size = New System.Drawing.Size(219, 22)
        Me.MnuEventDelete.Text = "Delete a Group"
        '
        'MnuCr
        '
        Me.MnuCr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCRInv, Me.MnuInvRen, Me.MnuAssoc, Me.MnuMBList, Me.MnuRenLst})
        Me.MnuCr.Name = "MnuCr"
        Me.MnuCr.Size = New System.Drawing.Size(62, 20)
        Me.MnuCr.Text = "Invoices"
        '
        'MnuCRInv
        '
        Me.MnuCRInv.Name = "MnuCRInv"
        Me.MnuCRInv.Size = New System.Drawing.Size(201, 22)
        Me.MnuCRInv.Text = "Create Invoices"
        '
        'MnuInvRen
        '
        Me.MnuInvRen.Name = "MnuInvRen"
        Me.MnuInvRen.Size = New System.Drawing.Size(201, 22)
        Me.MnuInvRen.Text = "Create Renewal Invoices"
        '
        'MnuAssoc
        '
        Me.MnuAssoc.Name = "MnuAssoc"
        Me.MnuAssoc.Size = New System.Drawing.Size(201, 22)
        Me.MnuAssoc.Text = "Manage Associates"
        '
        'MnuMBList
        '
        Me.MnuMBList.Name = "MnuMBList"
        Me.MnuMBList.Size = New System.Drawing.Size(201, 22)
        Me.MnuMBList.Text = "Members Item Lists"
        '
        'MnuRenLst
        '
        Me.MnuRenLst.Name = "MnuRenLst"
        Me.MnuRenLst.Size = New System.Drawing.Size(201, 22)
        Me.MnuRenLst.Text = "Renewal Item Lists"
        '
        'MnuReports
        '
        Me.MnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RptCalendar, Me.RptEventList, Me.RptEventParts, Me.RptMBAddr, Me.RptMBAnnouncements, Me.RptMBAppl, Me.RptMBFam, Me.RptMBCards, Me.RptMBCharges, Me.RptMbDate, Me.RptMBDetails, Me.ReportMBEmails, Me.RptMBEvents, Me.RptMBLabels, Me.RptMBList, Me.RptMBNotes, Me.MnuMbrQuik, Me.RptMBPartn, Me.MnuRAW, Me.MnuRptRec, Me.MnuRptRen, Me.RptMBSet, Me.RptMBIDent})
        Me.MnuReports.Name = "MnuReports"
        Me.MnuReports.Size = New System.Drawing.Size(59, 20)
        Me.MnuReports.Text = "Reports"
        '
        'RptCalendar
        '
        Me.RptCalendar.Name = "RptCalendar"
        Me.RptCalendar.Size = New System.Drawing.Size(192, 22)
        Me.RptCalendar.Text = "Event Calendar"
        '
        'RptEventList
        '
        Me.RptEventList.Name = "RptEventList"
        Me.RptEventList.Size = New System.Drawing.Size(192, 22)
        Me.RptEventList.Text = "Group List"
        '
        'RptEventParts
        '
        Me.RptEventParts.Name = "RptEventParts"
        Me.RptEventParts.Size = New System.Drawing.Size(192, 22)
        Me.RptEventParts.Text = "Group Members"
        '
        'RptMBAddr
        '
        Me.RptMBAddr.Name = "RptMBAddr"
        Me.RptMBAddr.Size = New System.Drawing.Size(192, 22)
        Me.RptMBAddr.Text = "Member Addresses"
        '
        'RptMBAnnouncements
        '
        Me.RptMBAnnouncements.Name = "RptMBAnnouncements"
        Me.RptMBAnnouncements.Size = New System.Drawing.Size(192, 22)
        Me.RptMBAnnouncements.Text = "Member Anniversaries"
        '
        'RptMBAppl
        '
        Me.RptMBAppl.Name = "RptMBAppl"
        Me.RptMBAppl.Size = New System.Drawing.Size(192, 22)
        Me.RptMBAppl.Text = "Member Applicants"
        '
        'RptMBFam
        '
        Me.RptMBFam.Name = "RptMBFam"
        Me.RptMBFam.Size = New System.Drawing.Size(192, 22)
        Me.RptMBFam.Text = "Member Associates"
        '
        'RptMBCards
        '
        Me.RptMBCards.Name = "RptMBCards"
        Me.RptMBCards.Size = New System.Drawing.Size(192, 22)
        Me.RptMBCards.Text = "Member Cards"
        '
        'RptMBCharges
        '
        Me.RptMBCharges.Name = "RptMBCharges"
        Me.RptMBCharges.Size = New System.Drawing.Size(192, 22)
        Me.RptMBCharges.Text = "Member Charges"
        '
        'RptMbDate
        '
        Me.RptMbDate.Name = "RptMbDate"
        Me.RptMbDate.Size = New System.Drawing.Size(192, 22)
        Me.RptMbDate.Text = "Member Date Query"
        '
        'RptMBDetails
        '
        Me.RptMBDetails.Name = "RptMBDetails"
        Me.RptMBDetails.Size = New System.Drawing.Size(192, 22)
        Me.RptMBDetails.Text = "Member Details"
        '
        'ReportMBEmails
        '
        Me.ReportMBEmails.Name = "ReportMBEmails"
        Me.ReportMBEmails.Size = New System.Drawing.Size(192, 22)
        Me.ReportMBEmails.Text = "Member Emails"
        '
        'RptMBEvents
        '
        Me.RptMBEvents.Name = "RptMBEvents"
        Me.RptMBEvents.Size = New System.Drawing.Size(192, 22)
        Me.RptMBEvents.Text = "Member Groups"
        '
        'RptMBLabels
        '
        Me.RptMBLabels.Name = "RptMBLabels"
        Me.RptMBLabels.Size = New System.Drawing.Size(192, 22)
        Me.RptMBLabels.Text = "Member Labels"
        '
        'RptMBList
        '
        Me.RptMBList.Name = "RptMBList"
        Me.RptMBList.Size = New System.Drawing.Size(192, 22)
        Me.RptMBList.Text = "Member List"
        '
        'RptMBNotes
        '
        Me.RptMBNotes.Name = "RptMBNotes"
        Me.RptMBNotes.Size = New System.Drawing.Size(192, 22)
        Me.RptMBNotes.Text = "Member Notes"
        '
        'MnuMbrQuik
        '
        Me.MnuMbrQuik.Name = "MnuMbrQuik"
        Me.MnuMbrQuik.Size = New System.Drawing.Size(192, 22)
        Me.MnuMbrQuik.Text = "Member Quick Check"
        '
        'RptMBPartn
        '
        Me.RptMBPartn.Name = "RptMBPartn"
        Me.RptMBPartn.Size = New System.Drawing.Size(192, 22)
        Me.RptMBPartn.Text = "Member Participation"
        '
        'MnuRAW
        '
        Me.MnuRAW.Name = "MnuRAW"
        Me.MnuRAW.Size = New System.Drawing.Size(192, 22)
        Me.MnuRAW.Text = "Member Raw Data"
        '
        'MnuRptRec
        '
        Me.MnuRptRec.Name = "MnuRptRec"
        Me.MnuRptRec.Size = New System.Drawing.Size(192, 22)
        Me.MnuRptRec.Text = "Member Record"
        '
        'MnuRptRen
        '
        Me.MnuRptRen.Name = "MnuRptRen"
        Me.MnuRptRen.Size = New System.Drawing.Size(192, 22)
        Me.MnuRptRen.Text = "Member Renewals"
        '
        'RptMBSet
        '
        Me.RptMBSet.Name = "RptMBSet"
        Me.RptMBSet.Size = New System.Drawing.Size(192, 22)
        Me.RptMBSet.Text = "Member Settings"
        '
        'RptMBIDent
        '
        Me.RptMBIDent.Name = "RptMBIDent"
        Me.RptMBIDent.Size = New System.Drawing.Size(192, 22)
        Me.RptMBIDent.Text = "Member Types"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuChangeLists, Me.MnuCreateFile, Me.MnuSetFormat})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'MnuChangeLists
        '
        Me.MnuChangeLists.Name = "MnuChangeLists"
        Me.MnuChangeLists.Size = New System.Drawing.Size(228, 22)
        Me.MnuChangeLists.Text = "Change Custom List Settings"
        '
        'MnuCreateFile
        '
        Me.MnuCreateFile.Name = "MnuCreateFile"
        Me.MnuCreateFile.Size = New System.Drawing.Size(228, 22)
        Me.MnuCreateFile.Text = "Mail Merge - Create a File"
        '
        'MnuSetFormat
        '
        Me.MnuSetFormat.Name = "MnuSetFormat"
        Me.MnuSetFormat.Size = New System.Drawing.Size(228, 22)
        Me.MnuSetFormat.Text = "Mail Merge - Set up a Format"
        '
        'MnuCredentials
        '
        Me.MnuCredentials.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCredRpt, Me.MnuCredSet, Me.MnuCredStat})
        Me.MnuCredentials.Name = "MnuCredentials"
        Me.MnuCredentials.Size = New System.Drawing.Size(78, 20)
        Me.MnuCredentials.Text = "Credentials"
        '
        'MnuCredRpt
        '
        Me.MnuCredRpt.Name = "MnuCredRpt"
        Me.MnuCredRpt.Size = New System.Drawing.Size(116, 22)
        Me.MnuCredRpt.Text = "Reports"
        '
        'MnuCredSet
        '
        Me.MnuCredSet.Name = "MnuCredSet"
        Me.MnuCredSet.Size = New System.Drawing.Size(116, 22)
        Me.MnuCredSet.Text = "Settings"
        '
        'MnuCredStat
        '
        Me.MnuCredStat.Name = "MnuCredStat"
        Me.MnuCredStat.Size = New System.Drawing.Size(116, 22)
        Me.MnuCredStat.Text = "Status"
        '
        'MnuHelp
        '
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuContents, Me.MnuDiagnostics, Me.MnuAbout})
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelp.Text = "Help"
        '
        'MnuContents
        '
        Me.MnuContents.Name = "MnuContents"
        Me.MnuContents.Size = New System.Drawing.Size(227, 22)
        Me.MnuContents.Text = "Contents"
        '
        'MnuDiagnostics
        '
        Me.MnuDiagnostics.Name = "MnuDiagnostics"
        Me.MnuDiagnostics.Size = New System.Drawing.Size(227, 22)
        Me.MnuDiagnostics.Text = "Diagnostics"
        '
        'MnuAbout
        '
        Me.MnuAbout.Name = "MnuAbout"
        Me.MnuAbout.Size = New System.Drawing.Size(227, 22)
        Me.MnuAbout.Text = "About Membership Manager"
        '
        'FrameGroups
        '
        Me.FrameGroups.BackColor = System.Drawing.SystemColors.Control
        Me.FrameGroups.Controls.Add(Me.DGGroups)
        Me.FrameGroups.Controls.Add(Me.Frame3)
        Me.FrameGroups.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameGroups.Location = New System.Drawing.Point(5300, 106)
        Me.FrameGroups.Name = "FrameGroups"
        Me.FrameGroups.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGroups.Size = New System.Drawing.Size(645, 240)
        Me.FrameGroups.TabIndex = 22
        Me.FrameGroups.TabStop = False
        '
        'DGGroups
        '
        Me.DGGroups.AllowUserToAddRows = False
        Me.DGGroups.AllowUserToDeleteRows = False
        Me.DGGroups.AllowUserToResizeColumns = False
        Me.DGGroups.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGGroups.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGGroups.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGGroups.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGGroups.Location = New System.Drawing.Point(166, 25)
        Me.DGGroups.Name = "DGGroups"
        Me.DGGroups.ReadOnly = True
        Me.DGGroups.RowHeadersVisible = False
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DGGroups.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DGGroups.Size = New System.Drawing.Size(312, 191)
        Me.DGGroups.TabIndex = 29
        '
        'Column3
        '
        Me.Column3.HeaderText = "Select your option"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.Width = 308
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CmdSelectGroupOption)
        Me.Frame3.Controls.Add(Me.CmdGroupNotes)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(513, 26)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(105, 191)
        Me.Frame3.TabIndex = 26
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Options"
        '
        'CmdSelectGroupOption
        '
        Me.CmdSelectGroupOption.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSelectGroupOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSelectGroupOption.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSelectGroupOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSelectGroupOption.Location = New System.Drawing.Point(15, 78)
        Me.CmdSelectGroupOption.Name = "CmdSelectGroupOption"
        Me.CmdSelectGroupOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSelectGroupOption.Size = New System.Drawing.Size(77, 28)
        Me.CmdSelectGroupOption.TabIndex = 28
        Me.CmdSelectGroupOption.Text = "Select"
        Me.CmdSelectGroupOption.UseVisualStyleBackColor = False
        '
        'CmdGroupNotes
        '
        Me.CmdGroupNotes.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGroupNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGroupNotes.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGroupNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGroupNotes.Location = New System.Drawing.Point(15, 133)
        Me.CmdGroupNotes.Name = "CmdGroupNotes"
        Me.CmdGroupNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGroupNotes.Size = New System.Drawing.Size(77, 28)
        Me.CmdGroupNotes.TabIndex = 27
        Me.CmdGroupNotes.Text = "Notes"
        Me.CmdGroupNotes.UseVisualStyleBackColor = False
        '
        'FrameReports
        '
        Me.FrameReports.BackColor = System.Drawing.SystemColors.Control
        Me.FrameReports.Controls.Add(Me.DGReports)
        Me.FrameReports.Controls.Add(Me.Frame2)
        Me.FrameReports.Controls.Add(Me.Frame1)
        Me.FrameReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameReports.Location = New System.Drawing.Point(5300, 106)
        Me.FrameReports.Name = "FrameReports"
        Me.FrameReports.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameReports.Size = New System.Drawing.Size(645, 240)
        Me.FrameReports.TabIndex = 11
        Me.FrameReports.TabStop = False
        '
        'DGReports
        '
        Me.DGReports.AllowUserToAddRows = False
        Me.DGReports.AllowUserToDeleteRows = False
        Me.DGReports.AllowUserToResizeColumns = False
        Me.DGReports.AllowUserToResizeRows = False
        Me.DGReports.BackgroundColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGReports.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DGReports.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGReports.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.MenuBar
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGReports.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGReports.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGReports.Location = New System.Drawing.Point(168, 26)
        Me.DGReports.Name = "DGReports"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.471698!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGReports.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGReports.RowHeadersVisible = False
        Me.DGReports.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DGReports.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.DGReports.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGReports.Size = New System.Drawing.Size(314, 191)
        Me.DGReports.TabIndex = 29
        '
        'Column1
        '
        Me.Column1.HeaderText = "Select your report"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 306
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.CmdBtn1)
        Me.Frame2.Controls.Add(Me.CmdBtn2)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(27, 20)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(105, 193)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Favourites"
        '
        'CmdBtn1
        '
        Me.CmdBtn1.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBtn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBtn1.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBtn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBtn1.Location = New System.Drawing.Point(15, 27)
        Me.CmdBtn1.Name = "CmdBtn1"
        Me.CmdBtn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBtn1.Size = New System.Drawing.Size(77, 28)
        Me.CmdBtn1.TabIndex = 19
        Me.CmdBtn1.Text = "Show"
        Me.CmdBtn1.UseVisualStyleBackColor = False
        '
        'CmdBtn2
        '
        Me.CmdBtn2.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBtn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdBtn2.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBtn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBtn2.Location = New System.Drawing.Point(15, 81)
        Me.CmdBtn2.Name = "CmdBtn2"
        Me.CmdBtn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdBtn2.Size = New System.Drawing.Size(77, 28)
        Me.CmdBtn2.TabIndex = 18
        Me.CmdBtn2.Text = "Add"
        Me.CmdBtn2.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Notes)
        Me.Frame1.Controls.Add(Me.CmdSelect)
        Me.Frame1.Controls.Add(Me.Sample)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(513, 26)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(105, 191)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Options"
        '
        'Notes
        '
        Me.Notes.BackColor = System.Drawing.SystemColors.Control
        Me.Notes.Cursor = System.Windows.Forms.Cursors.Default
        Me.Notes.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Notes.Location = New System.Drawing.Point(15, 133)
        Me.Notes.Name = "Notes"
        Me.Notes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Notes.Size = New System.Drawing.Size(77, 28)
        Me.Notes.TabIndex = 16
        Me.Notes.Text = "Notes"
        Me.Notes.UseVisualStyleBackColor = False
        '
        'CmdSelect
        '
        Me.CmdSelect.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSelect.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSelect.Location = New System.Drawing.Point(15, 80)
        Me.CmdSelect.Name = "CmdSelect"
        Me.CmdSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSelect.Size = New System.Drawing.Size(77, 28)
        Me.CmdSelect.TabIndex = 15
        Me.CmdSelect.Text = "Select"
        Me.CmdSelect.UseVisualStyleBackColor = False
        '
        'Sample
        '
        Me.Sample.BackColor = System.Drawing.SystemColors.Control
        Me.Sample.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sample.Font = New System.Drawing.Font("Verdana", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sample.Location = New System.Drawing.Point(15, 27)
        Me.Sample.Name = "Sample"
        Me.Sample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Sample.Size = New System.Drawing.Size(77, 28)
        Me.Sample.TabIndex = 14
        Me.Sample.Text = "Sample"
        Me.Sample.UseVisualStyleBackColor = False
        '
        'FrameMain
        '
        Me.FrameMain.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMain.Controls.Add(Me.CmdEvents)
        Me.FrameMain.Controls.Add(Me.CmdData)
        Me.FrameMain.Controls.Add(Me.CmdReports)
        Me.FrameMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMain.Location = New System.Drawing.Point(53, 106)
        Me.FrameMain.Name = "FrameMain"
        Me.FrameMain.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMain.Size = New System.Drawing.Size(645, 240)
        Me.FrameMain.TabIndex = 7
        Me.FrameMain.TabStop = False
        '
        'CmdEvents
        '
        Me.CmdEvents.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEvents.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEvents.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEvents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEvents.Image = CType(resources.GetObject("CmdEvents.Image"), System.Drawing.Image)
        Me.CmdEvents.Location = New System.Drawing.Point(106, 62)
        Me.CmdEvents.Name = "CmdEvents"
        Me.CmdEvents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEvents.Size = New System.Drawing.Size(90, 81)
        Me.CmdEvents.TabIndex = 21
        Me.CmdEvents.Text = "&Groups"
        Me.CmdEvents.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdEvents.UseVisualStyleBackColor = False
        '
        'CmdData
        '
        Me.CmdData.BackColor = System.Drawing.SystemColors.Control
        Me.CmdData.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdData.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdData.Image = CType(resources.GetObject("CmdData.Image"), System.Drawing.Image)
        Me.CmdData.Location = New System.Drawing.Point(292, 61)
        Me.CmdData.Name = "CmdData"
        Me.CmdData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdData.Size = New System.Drawing.Size(81, 81)
        Me.CmdData.TabIndex = 10
        Me.CmdData.Text = "Invoices"
        Me.CmdData.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdData.UseVisualStyleBackColor = False
        '
        'CmdReports
        '
        Me.CmdReports.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdReports.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReports.Image = CType(resources.GetObject("CmdReports.Image"), System.Drawing.Image)
        Me.CmdReports.Location = New System.Drawing.Point(451, 62)
        Me.CmdReports.Name = "CmdReports"
        Me.CmdReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdReports.Size = New System.Drawing.Size(90, 81)
        Me.CmdReports.TabIndex = 9
        Me.CmdReports.Text = "&Reports"
        Me.CmdReports.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdReports.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.CmdRptClose)
        Me.Frame5.Controls.Add(Me.CmdExit)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(52, 362)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(645, 108)
        Me.Frame5.TabIndex = 3
        Me.Frame5.TabStop = False
        '
        'CmdRptClose
        '
        Me.CmdRptClose.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRptClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRptClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdRptClose.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRptClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRptClose.Location = New System.Drawing.Point(424, 36)
        Me.CmdRptClose.Name = "CmdRptClose"
        Me.CmdRptClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRptClose.Size = New System.Drawing.Size(81, 37)
        Me.CmdRptClose.TabIndex = 20
        Me.CmdRptClose.Text = "Close"
        Me.CmdRptClose.UseVisualStyleBackColor = False
        Me.CmdRptClose.Visible = False
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExit.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Image = CType(resources.GetObject("CmdExit.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(285, 26)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(90, 64)
        Me.CmdExit.TabIndex = 4
        Me.CmdExit.Text = "&Exit"
        Me.CmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.UserCompany)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(53, 44)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(644, 46)
        Me.Frame4.TabIndex = 1
        Me.Frame4.TabStop = False
        '
        'UserCompany
        '
        Me.UserCompany.BackColor = System.Drawing.SystemColors.Control
        Me.UserCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.UserCompany.Font = New System.Drawing.Font("Arial", 12.22642!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserCompany.ForeColor = System.Drawing.Color.DarkOrchid
        Me.UserCompany.Location = New System.Drawing.Point(71, 15)
        Me.UserCompany.Name = "UserCompany"
        Me.UserCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserCompany.Size = New System.Drawing.Size(505, 24)
        Me.UserCompany.TabIndex = 2
        Me.UserCompany.Text = "Getting ready ..."
        '
        'FrameInvoices
        '
        Me.FrameInvoices.BackColor = System.Drawing.SystemColors.Control
        Me.FrameInvoices.Controls.Add(Me.GroupBox1)
        Me.FrameInvoices.Controls.Add(Me.DGInvoices)
        Me.FrameInvoices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameInvoices.Location = New System.Drawing.Point(5300, 106)
        Me.FrameInvoices.Name = "FrameInvoices"
        Me.FrameInvoices.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameInvoices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameInvoices.Size = New System.Drawing.Size(644, 240)
        Me.FrameInvoices.TabIndex = 0
        Me.FrameInvoices.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.InvSelect)
        Me.GroupBox1.Controls.Add(Me.InvNotes)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(514, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(105, 191)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'InvSelect
        '
        Me.InvSelect.BackColor = System.Drawing.SystemColors.Control
        Me.InvSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.InvSelect.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InvSelect.Location = New System.Drawing.Point(15, 78)
        Me.InvSelect.Name = "InvSelect"
        Me.InvSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InvSelect.Size = New System.Drawing.Size(77, 28)
        Me.InvSelect.TabIndex = 28
        Me.InvSelect.Text = "Select"
        Me.InvSelect.UseVisualStyleBackColor = False
        '
        'InvNotes
        '
        Me.InvNotes.BackColor = System.Drawing.SystemColors.Control
        Me.InvNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.InvNotes.Font = New System.Drawing.Font("Verdana", 8.15!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InvNotes.Location = New System.Drawing.Point(15, 133)
        Me.InvNotes.Name = "InvNotes"
        Me.InvNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InvNotes.Size = New System.Drawing.Size(77, 28)
        Me.InvNotes.TabIndex = 27
        Me.InvNotes.Text = "Notes"
        Me.InvNotes.UseVisualStyleBackColor = False
        '
        'DGInvoices
        '
        Me.DGInvoices.AllowUserToAddRows = False
        Me.DGInvoices.AllowUserToDeleteRows = False
        Me.DGInvoices.AllowUserToResizeColumns = False
        Me.DGInvoices.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGInvoices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGInvoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGInvoices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.150944!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGInvoices.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGInvoices.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGInvoices.Location = New System.Drawing.Point(166, 25)
        Me.DGInvoices.Name = "DGInvoices"
        Me.DGInvoices.ReadOnly = True
        Me.DGInvoices.RowHeadersVisible = False
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DGInvoices.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.DGInvoices.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGInvoices.Size = New System.Drawing.Size(312, 191)
        Me.DGInvoices.TabIndex = 30
        '
        'Column2
        '
        Me.Column2.HeaderText = "Select your option"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 309
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.830189!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 503)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(750, 22)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 32
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "Membership Manager"
        Me.StatusBarPanel1.Width = 250
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "Press F1 for Help"
        Me.StatusBarPanel2.Width = 300
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "Date"
        Me.StatusBarPanel3.Width = 120
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Text = "Time"
        '
        'MainF
        '
        Me.AcceptButton = Me.CmdEvents
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(750, 525)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.FrameGroups)
        Me.Controls.Add(Me.FrameReports)
        Me.Controls.Add(Me.FrameMain)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.FrameInvoices)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(29, 45)
        Me.MaximizeBox = False
        Me.Name = "MainF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Membership Manager"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FrameGroups.ResumeLayout(False)
        CType(Me.DGGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.FrameReports.ResumeLayout(False)
        CType(Me.DGReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.FrameMain.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.FrameInvoices.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DGInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
