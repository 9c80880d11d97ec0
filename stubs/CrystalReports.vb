' Stand-in for SAP Crystal Reports for Visual Studio (CrystalDecisions.*), which is not served here.
' A plain stand-in for the report engine and its viewer: only the members WELLANIX calls. The viewer
' shows the report's data set tables and parameter values in read-only grids.

Namespace CrystalDecisions.Shared

    Public Enum RangeBoundType
        NoBound = 0
        BoundExclusive = 1
        BoundInclusive = 2
    End Enum

    Public Class ParameterRangeValue
        Public Property StartValue As Object
        Public Property EndValue As Object
        Public Property LowerBoundType As RangeBoundType
        Public Property UpperBoundType As RangeBoundType

        Public Overrides Function ToString() As String
            Return If(LowerBoundType = RangeBoundType.BoundInclusive, "[", "(") & Convert.ToString(StartValue) & " .. " &
                   Convert.ToString(EndValue) & If(UpperBoundType = RangeBoundType.BoundInclusive, "]", ")")
        End Function
    End Class

    Public Class ParameterValues
        Inherits System.Collections.ObjectModel.Collection(Of Object)
    End Class

    Public Class ParameterField
        Public Property Name As String
        Public ReadOnly Property CurrentValues As New ParameterValues
    End Class

    Public Class ParameterFields
        Inherits System.Collections.ObjectModel.Collection(Of ParameterField)

        ''' <summary>The field of that name; an unknown name is rejected, as the engine does.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As ParameterField
            Get
                For Each field As ParameterField In Me
                    If String.Equals(field.Name, name, StringComparison.OrdinalIgnoreCase) Then Return field
                Next
                Throw New ArgumentException("Invalid parameter field name: " & name)
            End Get
        End Property
    End Class

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Public ReadOnly Property ParameterFields As New CrystalDecisions.Shared.ParameterFields
        Public ReadOnly Property DataSource As DataSet
            Get
                Return dsSource
            End Get
        End Property
        Private dsSource As DataSet

        ''' <summary>Declares a parameter of the report, as the report file does.</summary>
        Protected Sub AddParameter(name As String)
            ParameterFields.Add(New CrystalDecisions.Shared.ParameterField With {.Name = name})
        End Sub

        ''' <summary>The report keeps a copy of the data as it is now; later changes to dataSet don't reach it.</summary>
        Public Sub SetDataSource(dataSet As DataSet)
            dsSource = New DataSet(dataSet.DataSetName)
            For Each dt As DataTable In dataSet.Tables
                dsSource.Tables.Add(dt.TableName).Load(dt.CreateDataReader())
            Next
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            Dim field = ParameterFields.Item(name)
            field.CurrentValues.Clear()
            field.CurrentValues.Add(val)
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly pnlView As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True,
                                                              .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
        Public Property ActiveViewIndex As Integer
        Public Property ShowRefreshButton As Boolean = True
        Public Property ReportSource As Object

        Public Sub New()
            Controls.Add(pnlView)
        End Sub

        ''' <summary>Shows the parameter values, then each table of the report's data set.</summary>
        Public Overrides Sub Refresh()
            pnlView.Controls.Clear()
            Dim rpt = TryCast(ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            If rpt IsNot Nothing Then
                Dim dtParams As New DataTable("Parameters")
                dtParams.Columns.Add("Name")
                dtParams.Columns.Add("Value")
                For Each field In rpt.ParameterFields
                    dtParams.Rows.Add(field.Name, String.Join("; ", field.CurrentValues))
                Next
                AddGrid(dtParams)
                If rpt.DataSource IsNot Nothing Then
                    For Each dt As DataTable In rpt.DataSource.Tables
                        AddGrid(dt)
                    Next
                End If
            End If
            MyBase.Refresh()
        End Sub

        Private Sub AddGrid(dt As DataTable)
            pnlView.Controls.Add(New Label With {.Text = dt.TableName, .AutoSize = True})
            pnlView.Controls.Add(New DataGridView With {.DataSource = dt, .ReadOnly = True, .AllowUserToAddRows = False,
                                                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells,
                                                        .Width = Math.Max(200, pnlView.ClientSize.Width - 25), .Height = 150})
        End Sub
    End Class

End Namespace
