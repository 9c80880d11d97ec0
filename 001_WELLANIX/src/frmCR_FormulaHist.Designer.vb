<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCR_FormulaHist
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
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.chkCrossRefAlarms = New System.Windows.Forms.CheckBox()
        Me.chkGroupFormulas = New System.Windows.Forms.CheckBox()
        Me.chkSummarize = New System.Windows.Forms.CheckBox()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.CRFormulaHist1 = New WELLANIX.CR_FormulaHist()
        Me.SuspendLayout()
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(398, 13)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefresh.TabIndex = 6
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(12, 12)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(187, 20)
        Me.dtpFrom.TabIndex = 5
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(205, 12)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(187, 20)
        Me.dtpTo.TabIndex = 4
        '
        'chkCrossRefAlarms
        '
        Me.chkCrossRefAlarms.AutoSize = True
        Me.chkCrossRefAlarms.Location = New System.Drawing.Point(601, 12)
        Me.chkCrossRefAlarms.Name = "chkCrossRefAlarms"
        Me.chkCrossRefAlarms.Size = New System.Drawing.Size(139, 17)
        Me.chkCrossRefAlarms.TabIndex = 7
        Me.chkCrossRefAlarms.Text = "Cross-Reference Alarms"
        Me.chkCrossRefAlarms.UseVisualStyleBackColor = True
        '
        'chkGroupFormulas
        '
        Me.chkGroupFormulas.AutoSize = True
        Me.chkGroupFormulas.Checked = True
        Me.chkGroupFormulas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroupFormulas.Location = New System.Drawing.Point(495, 12)
        Me.chkGroupFormulas.Name = "chkGroupFormulas"
        Me.chkGroupFormulas.Size = New System.Drawing.Size(100, 17)
        Me.chkGroupFormulas.TabIndex = 8
        Me.chkGroupFormulas.Text = "Group Formulas"
        Me.chkGroupFormulas.UseVisualStyleBackColor = True
        '
        'chkSummarize
        '
        Me.chkSummarize.AutoSize = True
        Me.chkSummarize.Checked = True
        Me.chkSummarize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSummarize.Location = New System.Drawing.Point(495, 35)
        Me.chkSummarize.Name = "chkSummarize"
        Me.chkSummarize.Size = New System.Drawing.Size(77, 17)
        Me.chkSummarize.TabIndex = 9
        Me.chkSummarize.Text = "Summarize"
        Me.chkSummarize.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = 0
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(3, 57)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ReportSource = Me.CRFormulaHist1
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(1014, 699)
        Me.CrystalReportViewer1.TabIndex = 0
        '
        'frmCR_FormulaHist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1029, 756)
        Me.Controls.Add(Me.chkSummarize)
        Me.Controls.Add(Me.chkGroupFormulas)
        Me.Controls.Add(Me.chkCrossRefAlarms)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.dtpFrom)
        Me.Controls.Add(Me.dtpTo)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "frmCR_FormulaHist"
        Me.Text = "Formula History"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents CRFormulaHist1 As WELLANIX.CR_FormulaHist
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCrossRefAlarms As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroupFormulas As System.Windows.Forms.CheckBox
    Friend WithEvents chkSummarize As System.Windows.Forms.CheckBox
End Class
