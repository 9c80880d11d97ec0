<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputFillParam
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputFillParam))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblLevelZone = New System.Windows.Forms.Label()
        Me.txtLvl = New WELLANIX.MyTextBox()
        Me.lblLvlUnits = New System.Windows.Forms.Label()
        Me.txtLowerTemp = New WELLANIX.MyTextBox()
        Me.lblLowerTempUnits = New System.Windows.Forms.Label()
        Me.txtUpperTemp = New WELLANIX.MyTextBox()
        Me.lblUpperTempUnits = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkBelowZone4th = New System.Windows.Forms.CheckBox()
        Me.chkBelowZoneCold = New System.Windows.Forms.CheckBox()
        Me.chkBelowZoneHot = New System.Windows.Forms.CheckBox()
        Me.chkBelowZone3rd = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkInZoneHot = New System.Windows.Forms.CheckBox()
        Me.chkInZone4th = New System.Windows.Forms.CheckBox()
        Me.chkInZoneCold = New System.Windows.Forms.CheckBox()
        Me.chkInZone3rd = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkAboveZoneHot = New System.Windows.Forms.CheckBox()
        Me.chkAboveZone4th = New System.Windows.Forms.CheckBox()
        Me.chkAboveZoneCold = New System.Windows.Forms.CheckBox()
        Me.chkAboveZone3rd = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(223, 283)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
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
        Me.cmdOK.Location = New System.Drawing.Point(126, 283)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblLevelZone
        '
        Me.lblLevelZone.AutoSize = True
        Me.lblLevelZone.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelZone.Location = New System.Drawing.Point(12, 9)
        Me.lblLevelZone.Name = "lblLevelZone"
        Me.lblLevelZone.Size = New System.Drawing.Size(173, 18)
        Me.lblLevelZone.TabIndex = 7
        Me.lblLevelZone.Text = "Level and Temperature"
        '
        'txtLvl
        '
        Me.txtLvl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLvl.Location = New System.Drawing.Point(12, 31)
        Me.txtLvl.Name = "txtLvl"
        Me.txtLvl.Size = New System.Drawing.Size(73, 21)
        Me.txtLvl.TabIndex = 8
        Me.txtLvl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLvlUnits
        '
        Me.lblLvlUnits.AutoSize = True
        Me.lblLvlUnits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLvlUnits.Location = New System.Drawing.Point(82, 34)
        Me.lblLvlUnits.Name = "lblLvlUnits"
        Me.lblLvlUnits.Size = New System.Drawing.Size(36, 15)
        Me.lblLvlUnits.TabIndex = 9
        Me.lblLvlUnits.Text = "Units"
        '
        'txtLowerTemp
        '
        Me.txtLowerTemp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowerTemp.Location = New System.Drawing.Point(181, 31)
        Me.txtLowerTemp.Name = "txtLowerTemp"
        Me.txtLowerTemp.Size = New System.Drawing.Size(73, 21)
        Me.txtLowerTemp.TabIndex = 10
        Me.txtLowerTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLowerTempUnits
        '
        Me.lblLowerTempUnits.AutoSize = True
        Me.lblLowerTempUnits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowerTempUnits.Location = New System.Drawing.Point(251, 34)
        Me.lblLowerTempUnits.Name = "lblLowerTempUnits"
        Me.lblLowerTempUnits.Size = New System.Drawing.Size(36, 15)
        Me.lblLowerTempUnits.TabIndex = 11
        Me.lblLowerTempUnits.Text = "Units"
        '
        'txtUpperTemp
        '
        Me.txtUpperTemp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpperTemp.Location = New System.Drawing.Point(326, 31)
        Me.txtUpperTemp.Name = "txtUpperTemp"
        Me.txtUpperTemp.Size = New System.Drawing.Size(73, 21)
        Me.txtUpperTemp.TabIndex = 12
        Me.txtUpperTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUpperTempUnits
        '
        Me.lblUpperTempUnits.AutoSize = True
        Me.lblUpperTempUnits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpperTempUnits.Location = New System.Drawing.Point(396, 34)
        Me.lblUpperTempUnits.Name = "lblUpperTempUnits"
        Me.lblUpperTempUnits.Size = New System.Drawing.Size(36, 15)
        Me.lblUpperTempUnits.TabIndex = 13
        Me.lblUpperTempUnits.Text = "Units"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(293, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 15)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "to"
        '
        'chkBelowZone4th
        '
        Me.chkBelowZone4th.AutoSize = True
        Me.chkBelowZone4th.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkBelowZone4th.Location = New System.Drawing.Point(29, 23)
        Me.chkBelowZone4th.Name = "chkBelowZone4th"
        Me.chkBelowZone4th.Size = New System.Drawing.Size(82, 19)
        Me.chkBelowZone4th.TabIndex = 16
        Me.chkBelowZone4th.Text = "4th Water"
        Me.chkBelowZone4th.UseVisualStyleBackColor = True
        '
        'chkBelowZoneCold
        '
        Me.chkBelowZoneCold.AutoSize = True
        Me.chkBelowZoneCold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkBelowZoneCold.Location = New System.Drawing.Point(298, 23)
        Me.chkBelowZoneCold.Name = "chkBelowZoneCold"
        Me.chkBelowZoneCold.Size = New System.Drawing.Size(89, 19)
        Me.chkBelowZoneCold.TabIndex = 17
        Me.chkBelowZoneCold.Text = "Cold Water"
        Me.chkBelowZoneCold.UseVisualStyleBackColor = True
        '
        'chkBelowZoneHot
        '
        Me.chkBelowZoneHot.AutoSize = True
        Me.chkBelowZoneHot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkBelowZoneHot.Location = New System.Drawing.Point(209, 23)
        Me.chkBelowZoneHot.Name = "chkBelowZoneHot"
        Me.chkBelowZoneHot.Size = New System.Drawing.Size(83, 19)
        Me.chkBelowZoneHot.TabIndex = 18
        Me.chkBelowZoneHot.Text = "Hot Water"
        Me.chkBelowZoneHot.UseVisualStyleBackColor = True
        '
        'chkBelowZone3rd
        '
        Me.chkBelowZone3rd.AutoSize = True
        Me.chkBelowZone3rd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkBelowZone3rd.Location = New System.Drawing.Point(120, 23)
        Me.chkBelowZone3rd.Name = "chkBelowZone3rd"
        Me.chkBelowZone3rd.Size = New System.Drawing.Size(83, 19)
        Me.chkBelowZone3rd.TabIndex = 19
        Me.chkBelowZone3rd.Text = "3rd Water"
        Me.chkBelowZone3rd.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkBelowZoneHot)
        Me.GroupBox1.Controls.Add(Me.chkBelowZone4th)
        Me.GroupBox1.Controls.Add(Me.chkBelowZoneCold)
        Me.GroupBox1.Controls.Add(Me.chkBelowZone3rd)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 48)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Water/s Used Below Temperature Setting"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkInZoneHot)
        Me.GroupBox2.Controls.Add(Me.chkInZone4th)
        Me.GroupBox2.Controls.Add(Me.chkInZoneCold)
        Me.GroupBox2.Controls.Add(Me.chkInZone3rd)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 48)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Water/s Used Between Temperature Settings"
        '
        'chkInZoneHot
        '
        Me.chkInZoneHot.AutoSize = True
        Me.chkInZoneHot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkInZoneHot.Location = New System.Drawing.Point(209, 23)
        Me.chkInZoneHot.Name = "chkInZoneHot"
        Me.chkInZoneHot.Size = New System.Drawing.Size(83, 19)
        Me.chkInZoneHot.TabIndex = 18
        Me.chkInZoneHot.Text = "Hot Water"
        Me.chkInZoneHot.UseVisualStyleBackColor = True
        '
        'chkInZone4th
        '
        Me.chkInZone4th.AutoSize = True
        Me.chkInZone4th.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkInZone4th.Location = New System.Drawing.Point(29, 23)
        Me.chkInZone4th.Name = "chkInZone4th"
        Me.chkInZone4th.Size = New System.Drawing.Size(82, 19)
        Me.chkInZone4th.TabIndex = 16
        Me.chkInZone4th.Text = "4th Water"
        Me.chkInZone4th.UseVisualStyleBackColor = True
        '
        'chkInZoneCold
        '
        Me.chkInZoneCold.AutoSize = True
        Me.chkInZoneCold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkInZoneCold.Location = New System.Drawing.Point(298, 23)
        Me.chkInZoneCold.Name = "chkInZoneCold"
        Me.chkInZoneCold.Size = New System.Drawing.Size(89, 19)
        Me.chkInZoneCold.TabIndex = 17
        Me.chkInZoneCold.Text = "Cold Water"
        Me.chkInZoneCold.UseVisualStyleBackColor = True
        '
        'chkInZone3rd
        '
        Me.chkInZone3rd.AutoSize = True
        Me.chkInZone3rd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkInZone3rd.Location = New System.Drawing.Point(120, 23)
        Me.chkInZone3rd.Name = "chkInZone3rd"
        Me.chkInZone3rd.Size = New System.Drawing.Size(83, 19)
        Me.chkInZone3rd.TabIndex = 19
        Me.chkInZone3rd.Text = "3rd Water"
        Me.chkInZone3rd.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkAboveZoneHot)
        Me.GroupBox3.Controls.Add(Me.chkAboveZone4th)
        Me.GroupBox3.Controls.Add(Me.chkAboveZoneCold)
        Me.GroupBox3.Controls.Add(Me.chkAboveZone3rd)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 210)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(399, 48)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Select Water/s Used Above Temperature Setting"
        '
        'chkAboveZoneHot
        '
        Me.chkAboveZoneHot.AutoSize = True
        Me.chkAboveZoneHot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkAboveZoneHot.Location = New System.Drawing.Point(209, 23)
        Me.chkAboveZoneHot.Name = "chkAboveZoneHot"
        Me.chkAboveZoneHot.Size = New System.Drawing.Size(83, 19)
        Me.chkAboveZoneHot.TabIndex = 18
        Me.chkAboveZoneHot.Text = "Hot Water"
        Me.chkAboveZoneHot.UseVisualStyleBackColor = True
        '
        'chkAboveZone4th
        '
        Me.chkAboveZone4th.AutoSize = True
        Me.chkAboveZone4th.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkAboveZone4th.Location = New System.Drawing.Point(29, 23)
        Me.chkAboveZone4th.Name = "chkAboveZone4th"
        Me.chkAboveZone4th.Size = New System.Drawing.Size(82, 19)
        Me.chkAboveZone4th.TabIndex = 16
        Me.chkAboveZone4th.Text = "4th Water"
        Me.chkAboveZone4th.UseVisualStyleBackColor = True
        '
        'chkAboveZoneCold
        '
        Me.chkAboveZoneCold.AutoSize = True
        Me.chkAboveZoneCold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkAboveZoneCold.Location = New System.Drawing.Point(298, 23)
        Me.chkAboveZoneCold.Name = "chkAboveZoneCold"
        Me.chkAboveZoneCold.Size = New System.Drawing.Size(89, 19)
        Me.chkAboveZoneCold.TabIndex = 17
        Me.chkAboveZoneCold.Text = "Cold Water"
        Me.chkAboveZoneCold.UseVisualStyleBackColor = True
        '
        'chkAboveZone3rd
        '
        Me.chkAboveZone3rd.AutoSize = True
        Me.chkAboveZone3rd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkAboveZone3rd.Location = New System.Drawing.Point(120, 23)
        Me.chkAboveZone3rd.Name = "chkAboveZone3rd"
        Me.chkAboveZone3rd.Size = New System.Drawing.Size(83, 19)
        Me.chkAboveZone3rd.TabIndex = 19
        Me.chkAboveZone3rd.Text = "3rd Water"
        Me.chkAboveZone3rd.UseVisualStyleBackColor = True
        '
        'frmInputFillParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(445, 332)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUpperTemp)
        Me.Controls.Add(Me.lblUpperTempUnits)
        Me.Controls.Add(Me.txtLowerTemp)
        Me.Controls.Add(Me.lblLowerTempUnits)
        Me.Controls.Add(Me.txtLvl)
        Me.Controls.Add(Me.lblLvlUnits)
        Me.Controls.Add(Me.lblLevelZone)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputFillParam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Fill Parameters"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblLevelZone As System.Windows.Forms.Label
    Friend WithEvents lblLvlUnits As System.Windows.Forms.Label
    Friend WithEvents lblLowerTempUnits As System.Windows.Forms.Label
    Friend WithEvents lblUpperTempUnits As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkBelowZone4th As System.Windows.Forms.CheckBox
    Friend WithEvents chkBelowZoneCold As System.Windows.Forms.CheckBox
    Friend WithEvents chkBelowZoneHot As System.Windows.Forms.CheckBox
    Friend WithEvents chkBelowZone3rd As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkInZoneHot As System.Windows.Forms.CheckBox
    Friend WithEvents chkInZone4th As System.Windows.Forms.CheckBox
    Friend WithEvents chkInZoneCold As System.Windows.Forms.CheckBox
    Friend WithEvents chkInZone3rd As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAboveZoneHot As System.Windows.Forms.CheckBox
    Friend WithEvents chkAboveZone4th As System.Windows.Forms.CheckBox
    Friend WithEvents chkAboveZoneCold As System.Windows.Forms.CheckBox
    Friend WithEvents chkAboveZone3rd As System.Windows.Forms.CheckBox
    Friend WithEvents txtLvl As MyTextBox
    Friend WithEvents txtLowerTemp As MyTextBox
    Friend WithEvents txtUpperTemp As MyTextBox
End Class
