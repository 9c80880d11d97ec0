<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputDrainParam
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents cboDrain As System.Windows.Forms.ComboBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimedDrainS As System.Windows.Forms.Label
    Friend WithEvents lblTimedDrainLvlUnits As System.Windows.Forms.Label
    Friend WithEvents txtTimedDrainQty As MyTextBox
    Friend WithEvents txtTimedDrainLevel As MyTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputDrainParam))
        Me.cboDrain = New System.Windows.Forms.ComboBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.txtTimedDrainQty = New MyTextBox()
        Me.lblTimedDrainS = New System.Windows.Forms.Label()
        Me.txtTimedDrainLevel = New MyTextBox()
        Me.lblTimedDrainLvlUnits = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboDrain
        '
        Me.cboDrain.FormattingEnabled = True
        Me.cboDrain.Items.AddRange(New Object() {"Waste Drain", "2nd Drain"})
        Me.cboDrain.Location = New System.Drawing.Point(169, 12)
        Me.cboDrain.Name = "cboDrain"
        Me.cboDrain.Size = New System.Drawing.Size(121, 22)
        Me.cboDrain.TabIndex = 1
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(285, 60)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 27)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(188, 60)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 27)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cboType
        '
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Step Drain", "Timed Drain"})
        Me.cboType.Location = New System.Drawing.Point(12, 12)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 22)
        Me.cboType.TabIndex = 0
        '
        'txtTimedDrainQty
        '
        Me.txtTimedDrainQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimedDrainQty.Location = New System.Drawing.Point(440, 11)
        Me.txtTimedDrainQty.Name = "txtTimedDrainQty"
        Me.txtTimedDrainQty.Size = New System.Drawing.Size(73, 21)
        Me.txtTimedDrainQty.TabIndex = 3
        Me.txtTimedDrainQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTimedDrainS
        '
        Me.lblTimedDrainS.AutoSize = True
        Me.lblTimedDrainS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimedDrainS.Location = New System.Drawing.Point(510, 14)
        Me.lblTimedDrainS.Name = "lblTimedDrainS"
        Me.lblTimedDrainS.Size = New System.Drawing.Size(14, 15)
        Me.lblTimedDrainS.TabIndex = 37
        Me.lblTimedDrainS.Text = "s"
        '
        'txtTimedDrainLevel
        '
        Me.txtTimedDrainLevel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimedDrainLevel.Location = New System.Drawing.Point(319, 11)
        Me.txtTimedDrainLevel.Name = "txtTimedDrainLevel"
        Me.txtTimedDrainLevel.Size = New System.Drawing.Size(73, 21)
        Me.txtTimedDrainLevel.TabIndex = 2
        Me.txtTimedDrainLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTimedDrainLvlUnits
        '
        Me.lblTimedDrainLvlUnits.AutoSize = True
        Me.lblTimedDrainLvlUnits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimedDrainLvlUnits.Location = New System.Drawing.Point(389, 14)
        Me.lblTimedDrainLvlUnits.Name = "lblTimedDrainLvlUnits"
        Me.lblTimedDrainLvlUnits.Size = New System.Drawing.Size(36, 15)
        Me.lblTimedDrainLvlUnits.TabIndex = 39
        Me.lblTimedDrainLvlUnits.Text = "Units"
        '
        'frmInputDrainParam
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(551, 108)
        Me.Controls.Add(Me.txtTimedDrainLevel)
        Me.Controls.Add(Me.lblTimedDrainLvlUnits)
        Me.Controls.Add(Me.txtTimedDrainQty)
        Me.Controls.Add(Me.lblTimedDrainS)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboDrain)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputDrainParam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Drain Parameters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
