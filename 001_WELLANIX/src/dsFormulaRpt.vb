''' <summary>
''' The Print Formula report's data set: the formula's lines as built by frmFormulaRpt, and the group,
''' formula and site headers it is printed with.
''' </summary>
Public Class dsFormulaRpt
    Inherits DataSet

    Public ReadOnly Property FormulaRptDT As New DS_SELRENO.SELRENOTable("FormulaRptDT", False, "Line:String", "TranslatedInst:String")
    Public ReadOnly Property GroupHD As DS_SELRENO.SELRENOTable = DS_SELRENO.NewGroupHD()
    Public ReadOnly Property FormulaHD As DS_SELRENO.SELRENOTable = DS_SELRENO.NewFormulaHD()
    Public ReadOnly Property SiteInfo As DS_SELRENO.SELRENOTable = DS_SELRENO.NewSiteInfo()

    Public Sub New()
        MyBase.New("dsFormulaRpt")
        Tables.AddRange(New DataTable() {FormulaRptDT, GroupHD, FormulaHD, SiteInfo})
    End Sub

End Class
