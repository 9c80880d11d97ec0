<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents mnuTransferUtil As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmUtilities As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuManage As System.Windows.Forms.ToolStripMenuItem
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManageFormulas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesssToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulaParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintFormula = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulaHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlarmHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUtilities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTransferUtil = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetups = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMachineMngr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGroupMngr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.progressBarStrip = New System.Windows.Forms.ToolStripProgressBar()
        Me.MainMenu1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManage, Me.tsmReports, Me.tsmUtilities, Me.tsmSetups, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem, Me.mnuExit})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1101, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'mnuManage
        '
        Me.mnuManage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManageFormulas, Me.ProcesssToolStripMenuItem, Me.FormulaParametersToolStripMenuItem})
        Me.mnuManage.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuManage.Name = "mnuManage"
        Me.mnuManage.Size = New System.Drawing.Size(62, 20)
        Me.mnuManage.Text = "&Manage"
        '
        'mnuManageFormulas
        '
        Me.mnuManageFormulas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.mnuManageFormulas.Name = "mnuManageFormulas"
        Me.mnuManageFormulas.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuManageFormulas.Size = New System.Drawing.Size(180, 22)
        Me.mnuManageFormulas.Text = "Formulas"
        '
        'ProcesssToolStripMenuItem
        '
        Me.ProcesssToolStripMenuItem.Name = "ProcesssToolStripMenuItem"
        Me.ProcesssToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProcesssToolStripMenuItem.Text = "Processes"
        '
        'FormulaParametersToolStripMenuItem
        '
        Me.FormulaParametersToolStripMenuItem.Name = "FormulaParametersToolStripMenuItem"
        Me.FormulaParametersToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FormulaParametersToolStripMenuItem.Text = "Formula Parameters"
        '
        'tsmReports
        '
        Me.tsmReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintFormula, Me.FormulaHistoryToolStripMenuItem, Me.AlarmHistoryToolStripMenuItem})
        Me.tsmReports.Name = "tsmReports"
        Me.tsmReports.Size = New System.Drawing.Size(59, 20)
        Me.tsmReports.Text = "Reports"
        '
        'mnuPrintFormula
        '
        Me.mnuPrintFormula.Name = "mnuPrintFormula"
        Me.mnuPrintFormula.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrintFormula.Size = New System.Drawing.Size(187, 22)
        Me.mnuPrintFormula.Text = "&Print Formula"
        '
        'FormulaHistoryToolStripMenuItem
        '
        Me.FormulaHistoryToolStripMenuItem.Name = "FormulaHistoryToolStripMenuItem"
        Me.FormulaHistoryToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.FormulaHistoryToolStripMenuItem.Text = "&Formula History"
        '
        'AlarmHistoryToolStripMenuItem
        '
        Me.AlarmHistoryToolStripMenuItem.Name = "AlarmHistoryToolStripMenuItem"
        Me.AlarmHistoryToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.AlarmHistoryToolStripMenuItem.Text = "&Alarm History"
        '
        'tsmUtilities
        '
        Me.tsmUtilities.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTransferUtil, Me.ImportExportToolStripMenuItem})
        Me.tsmUtilities.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.tsmUtilities.Name = "tsmUtilities"
        Me.tsmUtilities.Size = New System.Drawing.Size(58, 20)
        Me.tsmUtilities.Text = "&Utilities"
        '
        'mnuTransferUtil
        '
        Me.mnuTransferUtil.Name = "mnuTransferUtil"
        Me.mnuTransferUtil.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuTransferUtil.Size = New System.Drawing.Size(206, 22)
        Me.mnuTransferUtil.Text = "&Transfer Utility"
        '
        'ImportExportToolStripMenuItem
        '
        Me.ImportExportToolStripMenuItem.Name = "ImportExportToolStripMenuItem"
        Me.ImportExportToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ImportExportToolStripMenuItem.Text = "OneTouch Im&port/Export"
        '
        'tsmSetups
        '
        Me.tsmSetups.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSite, Me.mnuRegion, Me.mnuMachineMngr, Me.mnuGroupMngr, Me.mnuPreferences})
        Me.tsmSetups.Name = "tsmSetups"
        Me.tsmSetups.Size = New System.Drawing.Size(54, 20)
        Me.tsmSetups.Text = "&Setups"
        '
        'mnuSite
        '
        Me.mnuSite.Name = "mnuSite"
        Me.mnuSite.Size = New System.Drawing.Size(176, 22)
        Me.mnuSite.Text = "&Site"
        '
        'mnuRegion
        '
        Me.mnuRegion.Name = "mnuRegion"
        Me.mnuRegion.Size = New System.Drawing.Size(176, 22)
        Me.mnuRegion.Text = "&Region"
        '
        'mnuMachineMngr
        '
        Me.mnuMachineMngr.Name = "mnuMachineMngr"
        Me.mnuMachineMngr.Size = New System.Drawing.Size(176, 22)
        Me.mnuMachineMngr.Text = "&Machines"
        '
        'mnuGroupMngr
        '
        Me.mnuGroupMngr.Name = "mnuGroupMngr"
        Me.mnuGroupMngr.Size = New System.Drawing.Size(176, 22)
        Me.mnuGroupMngr.Text = "&Groups"
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Name = "mnuPreferences"
        Me.mnuPreferences.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuPreferences.Size = New System.Drawing.Size(176, 22)
        Me.mnuPreferences.Text = "&Preferences"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(107, 22)
        Me.mnuAbout.Text = "&About"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(38, 20)
        Me.mnuExit.Text = "E&xit"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Info
        Me.StatusStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status, Me.progressBarStrip})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 745)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1101, 25)
        Me.StatusStrip1.TabIndex = 25
        '
        'status
        '
        Me.status.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(63, 20)
        Me.status.Text = "Status Text"
        '
        'progressBarStrip
        '
        Me.progressBarStrip.Name = "progressBarStrip"
        Me.progressBarStrip.Size = New System.Drawing.Size(100, 19)
        '
        'frmMenu
        '
        Me.AutoSize = False
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.BackgroundImage = My.Resources.Resources.SELRENO_CW
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1101, 770)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "frmMenu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ixbemex LaundryComm - Uptime CW Manager"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents progressBarStrip As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSetups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegion As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGroupMngr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMachineMngr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPreferences As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuManageFormulas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintFormula As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormulaHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlarmHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcesssToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormulaParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
