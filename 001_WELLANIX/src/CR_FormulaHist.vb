''' <summary>The Formula History report: the data set's FormulaHist rows, with AlarmHist to cross-reference.</summary>
Public Class CR_FormulaHist
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        AddParameter("DateRange")
        AddParameter("bolFormulaGroup")
        AddParameter("bolAlarmCrossRef")
        AddParameter("bolSummarize")
    End Sub
End Class
