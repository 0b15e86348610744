Partial Class MainF
    Inherits System.Windows.Forms.Form

    Public WithEvents MnuCredentials As ToolStripMenuItem
    Public WithEvents MnuContents As ToolStripMenuItem
    Public WithEvents MnuDiagnostics As ToolStripMenuItem
    Public WithEvents MnuAbout As ToolStripMenuItem
    Public WithEvents MnuHelp As ToolStripMenuItem
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents CmdSelectGroupOption As Button
    Public WithEvents CmdGroupNotes As Button
    Public WithEvents Frame3 As GroupBox
    Public WithEvents FrameGroups As GroupBox
    Public WithEvents CmdBtn1 As Button
    Public WithEvents CmdBtn2 As Button
    Public WithEvents Frame2 As GroupBox
    Public WithEvents Notes As Button
    Public WithEvents CmdSelect As Button
    Public WithEvents Sample As Button
    Public WithEvents Frame1 As GroupBox
    Public WithEvents FrameReports As GroupBox
    Public WithEvents CmdEvents As Button
    Public WithEvents CmdData As Button
    Public WithEvents CmdReports As Button
    Public WithEvents FrameMain As GroupBox
    Public WithEvents CmdRptClose As Button
    Public WithEvents CmdExit As Button
    Public WithEvents Frame5 As GroupBox
    Public WithEvents UserCompany As Label
    Public WithEvents Frame4 As GroupBox
    Public WithEvents FrameInvoices As GroupBox
End Class
