<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputChemParam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputChemParam))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.chkChem1 = New System.Windows.Forms.CheckBox
        Me.chkChem8 = New System.Windows.Forms.CheckBox
        Me.chkChem7 = New System.Windows.Forms.CheckBox
        Me.chkChem6 = New System.Windows.Forms.CheckBox
        Me.chkChem5 = New System.Windows.Forms.CheckBox
        Me.chkChem4 = New System.Windows.Forms.CheckBox
        Me.chkChem3 = New System.Windows.Forms.CheckBox
        Me.chkChem2 = New System.Windows.Forms.CheckBox
        Me.cboChemInstType1 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType2 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType3 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType4 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType5 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType6 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType7 = New System.Windows.Forms.ComboBox
        Me.cboChemInstType8 = New System.Windows.Forms.ComboBox
        Me.txtChemQty1 = New MyTextBox
        Me.lblChemUnits1 = New System.Windows.Forms.Label
        Me.txtChemQty8 = New MyTextBox
        Me.lblChemUnits8 = New System.Windows.Forms.Label
        Me.txtChemQty7 = New MyTextBox
        Me.lblChemUnits7 = New System.Windows.Forms.Label
        Me.txtChemQty6 = New MyTextBox
        Me.lblChemUnits6 = New System.Windows.Forms.Label
        Me.txtChemQty5 = New MyTextBox
        Me.lblChemUnits5 = New System.Windows.Forms.Label
        Me.txtChemQty4 = New MyTextBox
        Me.lblChemUnits4 = New System.Windows.Forms.Label
        Me.txtChemQty3 = New MyTextBox
        Me.lblChemUnits3 = New System.Windows.Forms.Label
        Me.txtChemQty2 = New MyTextBox
        Me.lblChemUnits2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(290, 253)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(193, 253)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK.TabIndex = 24
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'chkChem1
        '
        Me.chkChem1.AutoSize = True
        Me.chkChem1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem1.Location = New System.Drawing.Point(29, 15)
        Me.chkChem1.Name = "chkChem1"
        Me.chkChem1.Size = New System.Drawing.Size(69, 19)
        Me.chkChem1.TabIndex = 0
        Me.chkChem1.Text = "Chem 1"
        Me.chkChem1.UseVisualStyleBackColor = True
        '
        'chkChem8
        '
        Me.chkChem8.AutoSize = True
        Me.chkChem8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem8.Location = New System.Drawing.Point(29, 211)
        Me.chkChem8.Name = "chkChem8"
        Me.chkChem8.Size = New System.Drawing.Size(69, 19)
        Me.chkChem8.TabIndex = 21
        Me.chkChem8.Text = "Chem 8"
        Me.chkChem8.UseVisualStyleBackColor = True
        '
        'chkChem7
        '
        Me.chkChem7.AutoSize = True
        Me.chkChem7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem7.Location = New System.Drawing.Point(29, 183)
        Me.chkChem7.Name = "chkChem7"
        Me.chkChem7.Size = New System.Drawing.Size(69, 19)
        Me.chkChem7.TabIndex = 18
        Me.chkChem7.Text = "Chem 7"
        Me.chkChem7.UseVisualStyleBackColor = True
        '
        'chkChem6
        '
        Me.chkChem6.AutoSize = True
        Me.chkChem6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem6.Location = New System.Drawing.Point(29, 155)
        Me.chkChem6.Name = "chkChem6"
        Me.chkChem6.Size = New System.Drawing.Size(69, 19)
        Me.chkChem6.TabIndex = 15
        Me.chkChem6.Text = "Chem 6"
        Me.chkChem6.UseVisualStyleBackColor = True
        '
        'chkChem5
        '
        Me.chkChem5.AutoSize = True
        Me.chkChem5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem5.Location = New System.Drawing.Point(29, 127)
        Me.chkChem5.Name = "chkChem5"
        Me.chkChem5.Size = New System.Drawing.Size(69, 19)
        Me.chkChem5.TabIndex = 12
        Me.chkChem5.Text = "Chem 5"
        Me.chkChem5.UseVisualStyleBackColor = True
        '
        'chkChem4
        '
        Me.chkChem4.AutoSize = True
        Me.chkChem4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem4.Location = New System.Drawing.Point(29, 99)
        Me.chkChem4.Name = "chkChem4"
        Me.chkChem4.Size = New System.Drawing.Size(69, 19)
        Me.chkChem4.TabIndex = 9
        Me.chkChem4.Text = "Chem 4"
        Me.chkChem4.UseVisualStyleBackColor = True
        '
        'chkChem3
        '
        Me.chkChem3.AutoSize = True
        Me.chkChem3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem3.Location = New System.Drawing.Point(29, 71)
        Me.chkChem3.Name = "chkChem3"
        Me.chkChem3.Size = New System.Drawing.Size(69, 19)
        Me.chkChem3.TabIndex = 6
        Me.chkChem3.Text = "Chem 3"
        Me.chkChem3.UseVisualStyleBackColor = True
        '
        'chkChem2
        '
        Me.chkChem2.AutoSize = True
        Me.chkChem2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkChem2.Location = New System.Drawing.Point(29, 43)
        Me.chkChem2.Name = "chkChem2"
        Me.chkChem2.Size = New System.Drawing.Size(69, 19)
        Me.chkChem2.TabIndex = 3
        Me.chkChem2.Text = "Chem 2"
        Me.chkChem2.UseVisualStyleBackColor = True
        '
        'cboChemInstType1
        '
        Me.cboChemInstType1.FormattingEnabled = True
        Me.cboChemInstType1.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType1.Location = New System.Drawing.Point(272, 12)
        Me.cboChemInstType1.Name = "cboChemInstType1"
        Me.cboChemInstType1.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType1.TabIndex = 1
        '
        'cboChemInstType2
        '
        Me.cboChemInstType2.FormattingEnabled = True
        Me.cboChemInstType2.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType2.Location = New System.Drawing.Point(272, 40)
        Me.cboChemInstType2.Name = "cboChemInstType2"
        Me.cboChemInstType2.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType2.TabIndex = 4
        '
        'cboChemInstType3
        '
        Me.cboChemInstType3.FormattingEnabled = True
        Me.cboChemInstType3.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType3.Location = New System.Drawing.Point(272, 68)
        Me.cboChemInstType3.Name = "cboChemInstType3"
        Me.cboChemInstType3.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType3.TabIndex = 7
        '
        'cboChemInstType4
        '
        Me.cboChemInstType4.FormattingEnabled = True
        Me.cboChemInstType4.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType4.Location = New System.Drawing.Point(272, 96)
        Me.cboChemInstType4.Name = "cboChemInstType4"
        Me.cboChemInstType4.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType4.TabIndex = 10
        '
        'cboChemInstType5
        '
        Me.cboChemInstType5.FormattingEnabled = True
        Me.cboChemInstType5.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType5.Location = New System.Drawing.Point(272, 124)
        Me.cboChemInstType5.Name = "cboChemInstType5"
        Me.cboChemInstType5.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType5.TabIndex = 13
        '
        'cboChemInstType6
        '
        Me.cboChemInstType6.FormattingEnabled = True
        Me.cboChemInstType6.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType6.Location = New System.Drawing.Point(272, 152)
        Me.cboChemInstType6.Name = "cboChemInstType6"
        Me.cboChemInstType6.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType6.TabIndex = 16
        '
        'cboChemInstType7
        '
        Me.cboChemInstType7.FormattingEnabled = True
        Me.cboChemInstType7.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType7.Location = New System.Drawing.Point(272, 180)
        Me.cboChemInstType7.Name = "cboChemInstType7"
        Me.cboChemInstType7.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType7.TabIndex = 19
        '
        'cboChemInstType8
        '
        Me.cboChemInstType8.FormattingEnabled = True
        Me.cboChemInstType8.Items.AddRange(New Object() {"Quantity", "Ratio"})
        Me.cboChemInstType8.Location = New System.Drawing.Point(272, 208)
        Me.cboChemInstType8.Name = "cboChemInstType8"
        Me.cboChemInstType8.Size = New System.Drawing.Size(121, 22)
        Me.cboChemInstType8.TabIndex = 22
        '
        'txtChemQty1
        '
        Me.txtChemQty1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty1.Location = New System.Drawing.Point(425, 13)
        Me.txtChemQty1.Name = "txtChemQty1"
        Me.txtChemQty1.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty1.TabIndex = 2
        Me.txtChemQty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits1
        '
        Me.lblChemUnits1.AutoSize = True
        Me.lblChemUnits1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits1.Location = New System.Drawing.Point(495, 16)
        Me.lblChemUnits1.Name = "lblChemUnits1"
        Me.lblChemUnits1.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits1.TabIndex = 35
        Me.lblChemUnits1.Text = "Units"
        '
        'txtChemQty8
        '
        Me.txtChemQty8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty8.Location = New System.Drawing.Point(426, 209)
        Me.txtChemQty8.Name = "txtChemQty8"
        Me.txtChemQty8.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty8.TabIndex = 23
        Me.txtChemQty8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits8
        '
        Me.lblChemUnits8.AutoSize = True
        Me.lblChemUnits8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits8.Location = New System.Drawing.Point(496, 212)
        Me.lblChemUnits8.Name = "lblChemUnits8"
        Me.lblChemUnits8.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits8.TabIndex = 37
        Me.lblChemUnits8.Text = "Units"
        '
        'txtChemQty7
        '
        Me.txtChemQty7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty7.Location = New System.Drawing.Point(426, 179)
        Me.txtChemQty7.Name = "txtChemQty7"
        Me.txtChemQty7.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty7.TabIndex = 20
        Me.txtChemQty7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits7
        '
        Me.lblChemUnits7.AutoSize = True
        Me.lblChemUnits7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits7.Location = New System.Drawing.Point(496, 182)
        Me.lblChemUnits7.Name = "lblChemUnits7"
        Me.lblChemUnits7.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits7.TabIndex = 39
        Me.lblChemUnits7.Text = "Units"
        '
        'txtChemQty6
        '
        Me.txtChemQty6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty6.Location = New System.Drawing.Point(426, 151)
        Me.txtChemQty6.Name = "txtChemQty6"
        Me.txtChemQty6.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty6.TabIndex = 17
        Me.txtChemQty6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits6
        '
        Me.lblChemUnits6.AutoSize = True
        Me.lblChemUnits6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits6.Location = New System.Drawing.Point(496, 154)
        Me.lblChemUnits6.Name = "lblChemUnits6"
        Me.lblChemUnits6.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits6.TabIndex = 41
        Me.lblChemUnits6.Text = "Units"
        '
        'txtChemQty5
        '
        Me.txtChemQty5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty5.Location = New System.Drawing.Point(425, 125)
        Me.txtChemQty5.Name = "txtChemQty5"
        Me.txtChemQty5.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty5.TabIndex = 14
        Me.txtChemQty5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits5
        '
        Me.lblChemUnits5.AutoSize = True
        Me.lblChemUnits5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits5.Location = New System.Drawing.Point(495, 128)
        Me.lblChemUnits5.Name = "lblChemUnits5"
        Me.lblChemUnits5.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits5.TabIndex = 43
        Me.lblChemUnits5.Text = "Units"
        '
        'txtChemQty4
        '
        Me.txtChemQty4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty4.Location = New System.Drawing.Point(425, 97)
        Me.txtChemQty4.Name = "txtChemQty4"
        Me.txtChemQty4.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty4.TabIndex = 11
        Me.txtChemQty4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits4
        '
        Me.lblChemUnits4.AutoSize = True
        Me.lblChemUnits4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits4.Location = New System.Drawing.Point(495, 100)
        Me.lblChemUnits4.Name = "lblChemUnits4"
        Me.lblChemUnits4.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits4.TabIndex = 45
        Me.lblChemUnits4.Text = "Units"
        '
        'txtChemQty3
        '
        Me.txtChemQty3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty3.Location = New System.Drawing.Point(426, 69)
        Me.txtChemQty3.Name = "txtChemQty3"
        Me.txtChemQty3.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty3.TabIndex = 8
        Me.txtChemQty3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits3
        '
        Me.lblChemUnits3.AutoSize = True
        Me.lblChemUnits3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits3.Location = New System.Drawing.Point(496, 72)
        Me.lblChemUnits3.Name = "lblChemUnits3"
        Me.lblChemUnits3.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits3.TabIndex = 47
        Me.lblChemUnits3.Text = "Units"
        '
        'txtChemQty2
        '
        Me.txtChemQty2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChemQty2.Location = New System.Drawing.Point(425, 43)
        Me.txtChemQty2.Name = "txtChemQty2"
        Me.txtChemQty2.Size = New System.Drawing.Size(73, 21)
        Me.txtChemQty2.TabIndex = 5
        Me.txtChemQty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChemUnits2
        '
        Me.lblChemUnits2.AutoSize = True
        Me.lblChemUnits2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemUnits2.Location = New System.Drawing.Point(495, 46)
        Me.lblChemUnits2.Name = "lblChemUnits2"
        Me.lblChemUnits2.Size = New System.Drawing.Size(36, 15)
        Me.lblChemUnits2.TabIndex = 49
        Me.lblChemUnits2.Text = "Units"
        '
        'frmInputChemParam
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(578, 297)
        Me.Controls.Add(Me.txtChemQty2)
        Me.Controls.Add(Me.lblChemUnits2)
        Me.Controls.Add(Me.txtChemQty3)
        Me.Controls.Add(Me.lblChemUnits3)
        Me.Controls.Add(Me.txtChemQty4)
        Me.Controls.Add(Me.lblChemUnits4)
        Me.Controls.Add(Me.txtChemQty5)
        Me.Controls.Add(Me.lblChemUnits5)
        Me.Controls.Add(Me.txtChemQty6)
        Me.Controls.Add(Me.lblChemUnits6)
        Me.Controls.Add(Me.txtChemQty7)
        Me.Controls.Add(Me.lblChemUnits7)
        Me.Controls.Add(Me.txtChemQty8)
        Me.Controls.Add(Me.lblChemUnits8)
        Me.Controls.Add(Me.txtChemQty1)
        Me.Controls.Add(Me.lblChemUnits1)
        Me.Controls.Add(Me.cboChemInstType8)
        Me.Controls.Add(Me.cboChemInstType7)
        Me.Controls.Add(Me.cboChemInstType6)
        Me.Controls.Add(Me.cboChemInstType5)
        Me.Controls.Add(Me.cboChemInstType4)
        Me.Controls.Add(Me.cboChemInstType3)
        Me.Controls.Add(Me.cboChemInstType2)
        Me.Controls.Add(Me.cboChemInstType1)
        Me.Controls.Add(Me.chkChem2)
        Me.Controls.Add(Me.chkChem3)
        Me.Controls.Add(Me.chkChem4)
        Me.Controls.Add(Me.chkChem5)
        Me.Controls.Add(Me.chkChem6)
        Me.Controls.Add(Me.chkChem7)
        Me.Controls.Add(Me.chkChem8)
        Me.Controls.Add(Me.chkChem1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputChemParam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Chemical Instructions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents chkChem1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChem2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboChemInstType1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboChemInstType8 As System.Windows.Forms.ComboBox
    Friend WithEvents lblChemUnits1 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits8 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits7 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits6 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits5 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits4 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits3 As System.Windows.Forms.Label
    Friend WithEvents lblChemUnits2 As System.Windows.Forms.Label
    Friend WithEvents txtChemQty1 As MyTextBox
    Friend WithEvents txtChemQty8 As MyTextBox
    Friend WithEvents txtChemQty7 As MyTextBox
    Friend WithEvents txtChemQty6 As MyTextBox
    Friend WithEvents txtChemQty5 As MyTextBox
    Friend WithEvents txtChemQty4 As MyTextBox
    Friend WithEvents txtChemQty3 As MyTextBox
    Friend WithEvents txtChemQty2 As MyTextBox
End Class
