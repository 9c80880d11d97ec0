''' <summary>The Alarm History report: the data set's AlarmHist rows between the dates of DateRange.</summary>
Public Class CR_AlarmHist
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        AddParameter("DateRange")
        AddParameter("bolGroupAlarms")
    End Sub
End Class
