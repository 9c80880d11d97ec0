''' <summary>
''' The program's data set: the tables the screens fill from the SQLite database, the relations that
''' chain their bindings (site > groups > group members, machine > group members) and the keys they
''' look rows up by and refresh them by on a new fill. Relations carry no constraints, since screens
''' fill child tables alone.
''' </summary>
Public Class DS_SELRENO
    Inherits DataSet

    ''' <summary>
    ''' A table of the data set. Enumerable (For Each) and indexable by position; a new row is given
    ''' the next free positive ID when the table has an ID column that the database does not number.
    ''' </summary>
    Public Class SELRENOTable
        Inherits TypedTableBase(Of DataRow)

        Private ReadOnly bNumbered As Boolean

        Public Sub New(strName As String, bNumberIDs As Boolean, ParamArray strColumns() As String)
            MyBase.New()
            TableName = strName
            bNumbered = bNumberIDs
            ' Each entry is "Name:Type", the type a System type name.
            For Each strColumn As String In strColumns
                Dim parts() As String = strColumn.Split(":"c)
                Columns.Add(parts(0), Type.GetType("System." & parts(1)))
            Next
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As DataRow
            Get
                Return Rows(index)
            End Get
        End Property

        Public ReadOnly Property IDColumn As DataColumn
            Get
                Return Columns("ID")
            End Get
        End Property

        ' A handler, not an override of OnTableNewRow: DataTable raises that only when a handler is set.
        Private Sub NumberNewRow(sender As Object, e As DataTableNewRowEventArgs) Handles Me.TableNewRow
            If bNumbered Then
                Dim lngMax As Long = 0
                For Each dr As DataRow In Rows
                    Dim version As DataRowVersion = If(dr.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current)
                    If Not IsDBNull(dr(IDColumn, version)) Then lngMax = Math.Max(lngMax, CLng(dr(IDColumn, version)))
                Next
                e.Row(IDColumn) = lngMax + 1
            End If
        End Sub
    End Class

    Public ReadOnly Property SiteInfo As SELRENOTable = NewSiteInfo()
    Public ReadOnly Property GroupHD As SELRENOTable = NewGroupHD()
    Public ReadOnly Property GroupDT As New SELRENOTable("GroupDT", True, "ID:Int32", "GroupID:Byte", "AmsNetID:String")
    Public ReadOnly Property Machine As New SELRENOTable("Machine", False, "AmsNetID:String", "SiteID:Byte", "NetID:Byte", "Name:String",
                                                         "L_FH_Upload:DateTime", "L_AH_Upload:DateTime")
    Public ReadOnly Property RegionHD As New SELRENOTable("RegionHD", True, "ID:Int64", "Name:String")
    Public ReadOnly Property FormulaHD As SELRENOTable = NewFormulaHD()
    Public ReadOnly Property FormulaHist As New SELRENOTable("FormulaHist", False, "AmsNetID:String", "FormulaID:Byte", "TimeStamp:DateTime",
                                                             "Description:Int16", "Bags:Byte", "StartTime:DateTime")
    Public ReadOnly Property AlarmHist As New SELRENOTable("AlarmHist", False, "AmsNetID:String", "AH_Code:Int32", "DateInit:DateTime",
                                                           "DateCleared:DateTime")

    Public Sub New()
        MyBase.New("DS_SELRENO")
        Tables.AddRange(New DataTable() {SiteInfo, GroupHD, GroupDT, Machine, RegionHD, FormulaHD, FormulaHist, AlarmHist})
        ' The keys of the database tables, so that filling a table again refreshes its rows.
        For Each tbl As SELRENOTable In {SiteInfo, GroupHD, GroupDT, RegionHD}
            tbl.PrimaryKey = New DataColumn() {tbl.IDColumn}
        Next
        Machine.PrimaryKey = New DataColumn() {Machine.Columns("AmsNetID")}
        FormulaHD.PrimaryKey = New DataColumn() {FormulaHD.Columns("GroupID"), FormulaHD.Columns("Formula")}
        FormulaHist.PrimaryKey = New DataColumn() {FormulaHist.Columns("AmsNetID"), FormulaHist.Columns("FormulaID"), FormulaHist.Columns("TimeStamp")}
        AlarmHist.PrimaryKey = New DataColumn() {AlarmHist.Columns("AmsNetID"), AlarmHist.Columns("AH_Code"), AlarmHist.Columns("DateInit")}
        Relations.Add("SiteInfo_GroupHD", SiteInfo.Columns("ID"), GroupHD.Columns("SiteID"), False)
        Relations.Add("GroupHD_GroupDT", GroupHD.Columns("ID"), GroupDT.Columns("GroupID"), False)
        Relations.Add("Machine_GroupDT", Machine.Columns("AmsNetID"), GroupDT.Columns("AmsNetID"), False)
    End Sub

    Public Shared Function NewSiteInfo() As SELRENOTable
        Return New SELRENOTable("SiteInfo", True, "ID:Byte", "RegionID:Int32", "Name:String", "Address1:String", "Address2:String",
                                "City:String", "State:String", "ZipCode:String", "ZipExt:String")
    End Function

    Public Shared Function NewGroupHD() As SELRENOTable
        Return New SELRENOTable("GroupHD", True, "ID:Byte", "SiteID:Byte", "Name:String", "Metric:Boolean", "MachineType:Byte")
    End Function

    Public Shared Function NewFormulaHD() As SELRENOTable
        Return New SELRENOTable("FormulaHD", False, "GroupID:Byte", "Formula:Byte", "Name:String", "MaxCleanWeight:Int64",
                                "DryerFormula:Byte", "Notes:String", "TimeStamp:DateTime", "WetOutRatio:Double", "SoilFactor:Double",
                                "ExtractedWaterRetention:Double")
    End Function

End Class
