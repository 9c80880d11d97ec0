' Stand-in for the Microsoft Report Viewer control (Microsoft.Reporting.WinForms), which is not served
' here. A plain stand-in for the report renderer: RefreshReport loads the named report definition
' embedded in the program and shows each data source's rows in a read-only grid.

Namespace Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New System.Collections.ObjectModel.Collection(Of ReportDataSource)
        Public Property ReportEmbeddedResource As String
    End Class

    Public Class ServerReport
        Public Property BearerToken As String
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly pnlView As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True,
                                                              .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
        Public ReadOnly Property LocalReport As New LocalReport
        Public ReadOnly Property ServerReport As New ServerReport

        Public Sub New()
            Controls.Add(pnlView)
        End Sub

        Public Sub RefreshReport()
            pnlView.Controls.Clear()
            Dim strResource As String = LocalReport.ReportEmbeddedResource
            Dim asm = If(System.Reflection.Assembly.GetEntryAssembly(), System.Reflection.Assembly.GetCallingAssembly())
            Dim rdl As System.IO.Stream = Nothing
            For Each candidate In New System.Reflection.Assembly() {System.Reflection.Assembly.GetCallingAssembly(), asm}
                If rdl Is Nothing AndAlso strResource IsNot Nothing Then rdl = candidate.GetManifestResourceStream(strResource)
            Next
            If rdl Is Nothing Then
                pnlView.Controls.Add(New Label With {.Text = "Report definition not found: " & strResource, .AutoSize = True})
                Return
            End If
            Dim xdoc As New System.Xml.XmlDocument
            xdoc.Load(rdl)
            rdl.Dispose()
            For Each source In LocalReport.DataSources
                pnlView.Controls.Add(New Label With {.Text = source.Name, .AutoSize = True})
                pnlView.Controls.Add(New DataGridView With {.DataSource = source.Value, .ReadOnly = True, .AllowUserToAddRows = False,
                                                            .Width = Math.Max(200, pnlView.ClientSize.Width - 25), .Height = 150})
            Next
        End Sub
    End Class

End Namespace
