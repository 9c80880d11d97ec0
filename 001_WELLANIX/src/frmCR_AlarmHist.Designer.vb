<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCR_AlarmHist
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
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.chkGroupAlarms = New System.Windows.Forms.CheckBox
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.CR_AlarmHist1 = New WELLANIX.CR_AlarmHist
        Me.SuspendLayout()
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(193, 12)
        Me.dtpTo.MaxDate = New Date(2011, 8, 26, 21, 41, 50, 0)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(187, 20)
        Me.dtpTo.TabIndex = 1
        Me.dtpTo.Value = New Date(2011, 8, 26, 0, 0, 0, 0)
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(0, 12)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(187, 20)
        Me.dtpFrom.TabIndex = 2
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(386, 13)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefresh.TabIndex = 3
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = True
        '
        'chkGroupAlarms
        '
        Me.chkGroupAlarms.AutoSize = True
        Me.chkGroupAlarms.Checked = True
        Me.chkGroupAlarms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroupAlarms.Location = New System.Drawing.Point(481, 17)
        Me.chkGroupAlarms.Name = "chkGroupAlarms"
        Me.chkGroupAlarms.Size = New System.Drawing.Size(89, 17)
        Me.chkGroupAlarms.TabIndex = 4
        Me.chkGroupAlarms.Text = "Group Alarms"
        Me.chkGroupAlarms.UseVisualStyleBackColor = True
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = 0
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 42)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ReportSource = Me.CR_AlarmHist1
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(1026, 724)
        Me.CrystalReportViewer1.TabIndex = 0
        '
        'frmCR_AlarmHist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1025, 772)
        Me.Controls.Add(Me.chkGroupAlarms)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.dtpFrom)
        Me.Controls.Add(Me.dtpTo)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "frmCR_AlarmHist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alarm History Report"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents CR_AlarmHist1 As WELLANIX.CR_AlarmHist
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents chkGroupAlarms As System.Windows.Forms.CheckBox
End Class
