<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulaRpt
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
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormulaRpt))
        Me.FormulaRptDTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsFormulaRpt = New WELLANIX.dsFormulaRpt()
        Me.SiteInfoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FormulaHDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupHDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.FormulaRptDTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsFormulaRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SiteInfoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormulaHDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupHDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FormulaRptDTBindingSource
        '
        Me.FormulaRptDTBindingSource.DataMember = "FormulaRptDT"
        Me.FormulaRptDTBindingSource.DataSource = Me.dsFormulaRpt
        '
        'dsFormulaRpt
        '
        Me.dsFormulaRpt.DataSetName = "dsFormulaRpt"
        Me.dsFormulaRpt.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SiteInfoBindingSource
        '
        Me.SiteInfoBindingSource.DataMember = "SiteInfo"
        Me.SiteInfoBindingSource.DataSource = Me.dsFormulaRpt
        '
        'FormulaHDBindingSource
        '
        Me.FormulaHDBindingSource.DataMember = "FormulaHD"
        Me.FormulaHDBindingSource.DataSource = Me.dsFormulaRpt
        '
        'GroupHDBindingSource
        '
        Me.GroupHDBindingSource.DataMember = "GroupHD"
        Me.GroupHDBindingSource.DataSource = Me.dsFormulaRpt
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "dsFormulaRpt_FormulaRptDT"
        ReportDataSource1.Value = Me.FormulaRptDTBindingSource
        ReportDataSource2.Name = "dsFormulaRpt_SiteInfo"
        ReportDataSource2.Value = Me.SiteInfoBindingSource
        ReportDataSource3.Name = "dsFormulaRpt_FormulaHD"
        ReportDataSource3.Value = Me.FormulaHDBindingSource
        ReportDataSource4.Name = "dsFormulaRpt_GroupHD"
        ReportDataSource4.Value = Me.GroupHDBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource4)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "WELLANIX.rptFormula.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ServerReport.BearerToken = Nothing
        Me.ReportViewer1.Size = New System.Drawing.Size(688, 562)
        Me.ReportViewer1.TabIndex = 0
        '
        'frmFormulaRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 562)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFormulaRpt"
        Me.Text = "Formula Report"
        CType(Me.FormulaRptDTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsFormulaRpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SiteInfoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormulaHDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupHDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FormulaRptDTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dsFormulaRpt As WELLANIX.dsFormulaRpt
    Friend WithEvents SiteInfoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FormulaHDBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupHDBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
