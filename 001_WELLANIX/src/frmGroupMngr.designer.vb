<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGroupMngr
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdRenameGroup As System.Windows.Forms.Button
	Public WithEvents cmdRemoveMachine As System.Windows.Forms.Button
	Public WithEvents cmdAddMachine As System.Windows.Forms.Button
	Public WithEvents cboGroup As System.Windows.Forms.ComboBox
	Public WithEvents lvwMachines As System.Windows.Forms.ListView
	Public WithEvents cmdDeleteGroup As System.Windows.Forms.Button
	Public WithEvents cmdNewGroup As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupMngr))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdRenameGroup = New System.Windows.Forms.Button
        Me.cmdRemoveMachine = New System.Windows.Forms.Button
        Me.cmdAddMachine = New System.Windows.Forms.Button
        Me.cboGroup = New System.Windows.Forms.ComboBox
        Me.lvwMachines = New System.Windows.Forms.ListView
        Me.cmdDeleteGroup = New System.Windows.Forms.Button
        Me.cmdNewGroup = New System.Windows.Forms.Button
        Me.chkMetric = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cboMachineType = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(126, 314)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdRenameGroup
        '
        Me.cmdRenameGroup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenameGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRenameGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenameGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenameGroup.Location = New System.Drawing.Point(312, 16)
        Me.cmdRenameGroup.Name = "cmdRenameGroup"
        Me.cmdRenameGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenameGroup.Size = New System.Drawing.Size(73, 25)
        Me.cmdRenameGroup.TabIndex = 6
        Me.cmdRenameGroup.Text = "&Rename"
        Me.cmdRenameGroup.UseVisualStyleBackColor = False
        '
        'cmdRemoveMachine
        '
        Me.cmdRemoveMachine.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveMachine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveMachine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveMachine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveMachine.Location = New System.Drawing.Point(345, 157)
        Me.cmdRemoveMachine.Name = "cmdRemoveMachine"
        Me.cmdRemoveMachine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveMachine.Size = New System.Drawing.Size(73, 49)
        Me.cmdRemoveMachine.TabIndex = 5
        Me.cmdRemoveMachine.Text = "R&emove Machine"
        Me.cmdRemoveMachine.UseVisualStyleBackColor = False
        '
        'cmdAddMachine
        '
        Me.cmdAddMachine.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddMachine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddMachine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddMachine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddMachine.Location = New System.Drawing.Point(345, 93)
        Me.cmdAddMachine.Name = "cmdAddMachine"
        Me.cmdAddMachine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddMachine.Size = New System.Drawing.Size(73, 49)
        Me.cmdAddMachine.TabIndex = 4
        Me.cmdAddMachine.Text = "A&dd Machine"
        Me.cmdAddMachine.UseVisualStyleBackColor = False
        '
        'cboGroup
        '
        Me.cboGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cboGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGroup.Location = New System.Drawing.Point(32, 16)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGroup.Size = New System.Drawing.Size(129, 24)
        Me.cboGroup.TabIndex = 3
        '
        'lvwMachines
        '
        Me.lvwMachines.BackColor = System.Drawing.SystemColors.Window
        Me.lvwMachines.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwMachines.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwMachines.FullRowSelect = True
        Me.lvwMachines.HideSelection = False
        Me.lvwMachines.LabelEdit = True
        Me.lvwMachines.Location = New System.Drawing.Point(32, 93)
        Me.lvwMachines.Name = "lvwMachines"
        Me.lvwMachines.Size = New System.Drawing.Size(307, 193)
        Me.lvwMachines.TabIndex = 2
        Me.lvwMachines.UseCompatibleStateImageBehavior = False
        '
        'cmdDeleteGroup
        '
        Me.cmdDeleteGroup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteGroup.Location = New System.Drawing.Point(240, 16)
        Me.cmdDeleteGroup.Name = "cmdDeleteGroup"
        Me.cmdDeleteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteGroup.Size = New System.Drawing.Size(57, 25)
        Me.cmdDeleteGroup.TabIndex = 1
        Me.cmdDeleteGroup.Text = "&Delete"
        Me.cmdDeleteGroup.UseVisualStyleBackColor = False
        '
        'cmdNewGroup
        '
        Me.cmdNewGroup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewGroup.Location = New System.Drawing.Point(168, 16)
        Me.cmdNewGroup.Name = "cmdNewGroup"
        Me.cmdNewGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewGroup.Size = New System.Drawing.Size(57, 25)
        Me.cmdNewGroup.TabIndex = 0
        Me.cmdNewGroup.Text = "&New"
        Me.cmdNewGroup.UseVisualStyleBackColor = False
        '
        'chkMetric
        '
        Me.chkMetric.AutoSize = True
        Me.chkMetric.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMetric.Location = New System.Drawing.Point(32, 292)
        Me.chkMetric.Name = "chkMetric"
        Me.chkMetric.Size = New System.Drawing.Size(62, 19)
        Me.chkMetric.TabIndex = 8
        Me.chkMetric.Text = "Metric"
        Me.chkMetric.UseVisualStyleBackColor = True
        Me.chkMetric.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(216, 314)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cboMachineType
        '
        Me.cboMachineType.BackColor = System.Drawing.SystemColors.Window
        Me.cboMachineType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMachineType.DisplayMember = "0"
        Me.cboMachineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMachineType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMachineType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMachineType.Items.AddRange(New Object() {"Side Loader", "Open Pocket", "VOC"})
        Me.cboMachineType.Location = New System.Drawing.Point(32, 46)
        Me.cboMachineType.Name = "cboMachineType"
        Me.cboMachineType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMachineType.Size = New System.Drawing.Size(129, 24)
        Me.cboMachineType.TabIndex = 19
        Me.cboMachineType.ValueMember = "0"
        '
        'frmGroupMngr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(439, 380)
        Me.Controls.Add(Me.cboMachineType)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.chkMetric)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdRenameGroup)
        Me.Controls.Add(Me.cmdRemoveMachine)
        Me.Controls.Add(Me.cmdAddMachine)
        Me.Controls.Add(Me.cboGroup)
        Me.Controls.Add(Me.lvwMachines)
        Me.Controls.Add(Me.cmdDeleteGroup)
        Me.Controls.Add(Me.cmdNewGroup)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGroupMngr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Management"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkMetric As System.Windows.Forms.CheckBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cboMachineType As System.Windows.Forms.ComboBox
#End Region
End Class
