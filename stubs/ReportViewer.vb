' Stand-in for the Microsoft Report Viewer control (Microsoft.Reporting.WinForms), which is not served
' here. A plain stand-in for the report renderer: RefreshReport loads the named report definition
' embedded in the program and shows the rows of each data set it names in a read-only grid.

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

        ''' <summary>Loads the report definition embedded in the program and shows the rows of each data set it
        ''' names, from the data source of that name.</summary>
        Public Sub RefreshReport()
            pnlView.Controls.Clear()
            Dim strResource As String = LocalReport.ReportEmbeddedResource
            Dim rdl As System.IO.Stream = Nothing
            Dim frm As Form = FindForm()
            For Each candidate In {If(frm Is Nothing, Nothing, frm.GetType().Assembly), System.Reflection.Assembly.GetEntryAssembly()}
                If rdl Is Nothing AndAlso candidate IsNot Nothing AndAlso strResource IsNot Nothing Then rdl = candidate.GetManifestResourceStream(strResource)
            Next
            If rdl Is Nothing Then
                AddLabel("Report definition not found: " & strResource)
                Return
            End If
            Dim xdoc As New System.Xml.XmlDocument
            xdoc.Load(rdl)
            rdl.Dispose()
            For Each xnDataSet As System.Xml.XmlElement In xdoc.GetElementsByTagName("DataSet")
                Dim strName As String = xnDataSet.GetAttribute("Name")
                Dim source As ReportDataSource = Nothing
                For Each candidate In LocalReport.DataSources
                    If candidate.Name = strName Then source = candidate
                Next
                If source Is Nothing Then
                    AddLabel("A data source instance has not been supplied for the data source '" & strName & "'.")
                Else
                    AddLabel(strName)
                    pnlView.Controls.Add(New DataGridView With {.DataSource = source.Value, .ReadOnly = True, .AllowUserToAddRows = False,
                                                                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells,
                                                                .Width = Math.Max(200, pnlView.ClientSize.Width - 25), .Height = 150})
                End If
            Next
        End Sub

        Private Sub AddLabel(strText As String)
            pnlView.Controls.Add(New Label With {.Text = strText, .AutoSize = True})
        End Sub
    End Class

End Namespace
