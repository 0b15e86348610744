Partial Class MainF
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents MnuBackup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExit As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuCompany As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuData As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuLinks As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuMBSeq As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuPrefs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuReg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuSetup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuSpecs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuDBValues As ToolStripMenuItem
    Public WithEvents MnuDBase As ToolStripMenuItem
    Public WithEvents EventMaint As ToolStripMenuItem
    Public WithEvents MnuEditGroups As ToolStripMenuItem
    Public WithEvents MnuEventAlloc As ToolStripMenuItem
    Public WithEvents MnuEventSeq As ToolStripMenuItem
    Public WithEvents MnuEventCopy As ToolStripMenuItem
    Public WithEvents MnuEventRename As ToolStripMenuItem
    Public WithEvents MnuEventDelete As ToolStripMenuItem
    Public WithEvents MnuEventS As ToolStripMenuItem
    Public WithEvents MnuCRInv As ToolStripMenuItem
    Public WithEvents MnuInvRen As ToolStripMenuItem
    Public WithEvents MnuAssoc As ToolStripMenuItem
    Public WithEvents MnuMBList As ToolStripMenuItem
    Public WithEvents MnuRenLst As ToolStripMenuItem
    Public WithEvents MnuCr As ToolStripMenuItem
    Public WithEvents RptEventList As ToolStripMenuItem
    Public WithEvents RptEventParts As ToolStripMenuItem
    Public WithEvents RptMBAddr As ToolStripMenuItem
    Public WithEvents RptMBAppl As ToolStripMenuItem
    Public WithEvents RptMBFam As ToolStripMenuItem
    Public WithEvents RptMBCharges As ToolStripMenuItem
    Public WithEvents RptMbDate As ToolStripMenuItem
    Public WithEvents RptMBDetails As ToolStripMenuItem
    Public WithEvents RptMBEvents As ToolStripMenuItem
    Public WithEvents RptMBList As ToolStripMenuItem
    Public WithEvents MnuMbrQuik As ToolStripMenuItem
    Public WithEvents RptMBPartn As ToolStripMenuItem
    Public WithEvents MnuRAW As ToolStripMenuItem
    Public WithEvents MnuRptRec As ToolStripMenuItem
    Public WithEvents MnuRptRen As ToolStripMenuItem
    Public WithEvents RptMBSet As ToolStripMenuItem
    Public WithEvents RptMBIDent As ToolStripMenuItem
    Public WithEvents MnuReports As ToolStripMenuItem
    Public WithEvents MnuCredRpt As ToolStripMenuItem
    Public WithEvents MnuCredSet As ToolStripMenuItem
    Public WithEvents MnuCredStat As ToolStripMenuItem
End Class
