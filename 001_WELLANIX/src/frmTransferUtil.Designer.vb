<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferUtil
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents optXferToFCGroup As System.Windows.Forms.RadioButton
	Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents optXferFromUSB As System.Windows.Forms.RadioButton
    Public WithEvents optXferToUSB As System.Windows.Forms.RadioButton
	Public WithEvents cmdBegin As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransferUtil))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optXferToFCGroup = New System.Windows.Forms.RadioButton
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.optXferFromUSB = New System.Windows.Forms.RadioButton
        Me.optXferToUSB = New System.Windows.Forms.RadioButton
        Me.cmdBegin = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkFormulas = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboMachine = New System.Windows.Forms.ComboBox
        Me.optXferFromControl = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkFormParam = New System.Windows.Forms.CheckBox
        Me.chkActions = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'optXferToFCGroup
        '
        Me.optXferToFCGroup.BackColor = System.Drawing.SystemColors.Control
        Me.optXferToFCGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXferToFCGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optXferToFCGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXferToFCGroup.Location = New System.Drawing.Point(36, 56)
        Me.optXferToFCGroup.Name = "optXferToFCGroup"
        Me.optXferToFCGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXferToFCGroup.Size = New System.Drawing.Size(257, 19)
        Me.optXferToFCGroup.TabIndex = 2
        Me.optXferToFCGroup.TabStop = True
        Me.optXferToFCGroup.Text = "Controls - Group:"
        Me.optXferToFCGroup.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(195, 331)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "&Close"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'optXferFromUSB
        '
        Me.optXferFromUSB.BackColor = System.Drawing.SystemColors.Control
        Me.optXferFromUSB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXferFromUSB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optXferFromUSB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXferFromUSB.Location = New System.Drawing.Point(36, 98)
        Me.optXferFromUSB.Name = "optXferFromUSB"
        Me.optXferFromUSB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXferFromUSB.Size = New System.Drawing.Size(105, 25)
        Me.optXferFromUSB.TabIndex = 3
        Me.optXferFromUSB.TabStop = True
        Me.optXferFromUSB.Text = "From USB"
        Me.optXferFromUSB.UseVisualStyleBackColor = False
        '
        'optXferToUSB
        '
        Me.optXferToUSB.BackColor = System.Drawing.SystemColors.Control
        Me.optXferToUSB.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXferToUSB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optXferToUSB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXferToUSB.Location = New System.Drawing.Point(36, 35)
        Me.optXferToUSB.Name = "optXferToUSB"
        Me.optXferToUSB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXferToUSB.Size = New System.Drawing.Size(97, 17)
        Me.optXferToUSB.TabIndex = 1
        Me.optXferToUSB.TabStop = True
        Me.optXferToUSB.Text = "To USB"
        Me.optXferToUSB.UseVisualStyleBackColor = False
        '
        'cmdBegin
        '
        Me.cmdBegin.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBegin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBegin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBegin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBegin.Location = New System.Drawing.Point(83, 331)
        Me.cmdBegin.Name = "cmdBegin"
        Me.cmdBegin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBegin.Size = New System.Drawing.Size(81, 25)
        Me.cmdBegin.TabIndex = 4
        Me.cmdBegin.Text = "&Begin"
        Me.cmdBegin.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(201, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Upload To LaundryComm"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(241, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Download From LaundryComm"
        '
        'chkFormulas
        '
        Me.chkFormulas.AutoSize = True
        Me.chkFormulas.Checked = True
        Me.chkFormulas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFormulas.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFormulas.Location = New System.Drawing.Point(6, 22)
        Me.chkFormulas.Name = "chkFormulas"
        Me.chkFormulas.Size = New System.Drawing.Size(86, 20)
        Me.chkFormulas.TabIndex = 7
        Me.chkFormulas.Text = "Formulas"
        Me.chkFormulas.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboMachine)
        Me.GroupBox1.Controls.Add(Me.optXferFromControl)
        Me.GroupBox1.Controls.Add(Me.optXferFromUSB)
        Me.GroupBox1.Controls.Add(Me.optXferToUSB)
        Me.GroupBox1.Controls.Add(Me.optXferToFCGroup)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(23, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 196)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Transfer Direction Selection"
        '
        'cboMachine
        '
        Me.cboMachine.FormattingEnabled = True
        Me.cboMachine.Location = New System.Drawing.Point(36, 156)
        Me.cboMachine.Name = "cboMachine"
        Me.cboMachine.Size = New System.Drawing.Size(235, 24)
        Me.cboMachine.TabIndex = 8
        '
        'optXferFromControl
        '
        Me.optXferFromControl.BackColor = System.Drawing.SystemColors.Control
        Me.optXferFromControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.optXferFromControl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optXferFromControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optXferFromControl.Location = New System.Drawing.Point(36, 125)
        Me.optXferFromControl.Name = "optXferFromControl"
        Me.optXferFromControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optXferFromControl.Size = New System.Drawing.Size(257, 25)
        Me.optXferFromControl.TabIndex = 7
        Me.optXferFromControl.TabStop = True
        Me.optXferFromControl.Text = "From Control - Group:"
        Me.optXferFromControl.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkFormParam)
        Me.GroupBox2.Controls.Add(Me.chkActions)
        Me.GroupBox2.Controls.Add(Me.chkFormulas)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(23, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(335, 64)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transfer Selection"
        '
        'chkFormParam
        '
        Me.chkFormParam.AutoSize = True
        Me.chkFormParam.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFormParam.Location = New System.Drawing.Point(194, 22)
        Me.chkFormParam.Name = "chkFormParam"
        Me.chkFormParam.Size = New System.Drawing.Size(127, 20)
        Me.chkFormParam.TabIndex = 9
        Me.chkFormParam.Text = "Formula Setups"
        Me.chkFormParam.UseVisualStyleBackColor = True
        '
        'chkActions
        '
        Me.chkActions.AutoSize = True
        Me.chkActions.Checked = True
        Me.chkActions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActions.Location = New System.Drawing.Point(98, 22)
        Me.chkActions.Name = "chkActions"
        Me.chkActions.Size = New System.Drawing.Size(73, 20)
        Me.chkActions.TabIndex = 8
        Me.chkActions.Text = "Actions"
        Me.chkActions.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(13, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(292, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Transfer via network available on Uptime Version > 200304"
        '
        'frmTransferUtil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(368, 382)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdBegin)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransferUtil"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer Utility"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkFormulas As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents optXferFromControl As System.Windows.Forms.RadioButton
    Friend WithEvents cboMachine As System.Windows.Forms.ComboBox
    Friend WithEvents chkActions As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkFormParam As System.Windows.Forms.CheckBox
End Class
