' Loads one group's and one site's records from SQLite into a typed dataset and shows them in a
' Crystal report of formula history and alarm history. Load fills the fixed tables once and sets
' the date pickers. Each refresh clears and refills only the two history tables for the chosen
' dates, then binds a new report with a date range and three option flags. Before each history
' fill, the date pickers keep From before To and the span at most conMaxRange days. The check
' boxes keep the summary option consistent with the other two.
Option Compare Text

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data.SQLite
Imports System.ComponentModel

Public Class frmCR_FormulaHist

    ''' <summary>
    ''' Longest span in days allowed between From and To; dtpFrom_Validating enforces it on
    ''' dtpTo.MaxDate.
    ''' </summary>
    Private Const conMaxRange As Byte = 30
    Private Const conMinDate As Date = #2/11/2014#

    ''' <summary>
    ''' Both IDs are read by LoadDS during Load, so the caller must set them before showing the
    ''' form.
    ''' </summary>
    Public bytGroupID As Byte
    Public bytSiteID As Byte

    ''' <summary>
    ''' Shared by every fill and by the report. Group, machine, formula and site tables stay as
    ''' loaded, while FormulaHist and AlarmHist are refilled on each refresh.
    ''' </summary>
    Private ds As New DS_SELRENO

    Private Sub frmCR_FormulaHist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDS()

        dtpFrom.Value = System.DateTime.Today.AddDays(-1)
        dtpFrom.MaxDate = System.DateTime.Today
        dtpFrom.MinDate = conMinDate
        dtpTo.MaxDate = System.DateTime.Today
        ' MinDate is set before Value so that To can never start earlier than From; both start at
        ' yesterday.
        dtpTo.MinDate = dtpFrom.Value
        dtpTo.Value = dtpFrom.Value

        Call RefreshReport()

    End Sub

    Private Sub LoadDS()

        Dim da As New SQLiteDataAdapter

        Dim da_FH As New SQLiteDataAdapter
        Dim da_GH As New SQLiteDataAdapter
        Dim da_MC As New SQLiteDataAdapter
        Dim da_ST As New SQLiteDataAdapter

        ' Empties every table so the fills below start from nothing.
        ds.Clear()
        Dim sql As String = "SELECT * FROM GroupHD WHERE ID = @GroupID"
        da_GH.SelectCommand = New SQLiteCommand(sql, cnSQLite)
        da_GH.SelectCommand.Parameters.AddWithValue("@GroupID", bytGroupID)
        da_GH.Fill(ds.GroupHD)

        sql = "SELECT * FROM GroupDT WHERE (GroupID = @GroupID)"
        da_GH.SelectCommand = New SQLiteCommand(sql, cnSQLite)
        da_GH.SelectCommand.Parameters.AddWithValue("@GroupID", bytGroupID)
        da_GH.Fill(ds.GroupDT)

        ' Only machines listed in this group's GroupDT rows are loaded.
        sql = "SELECT * FROM Machine WHERE (AmsNetID IN (SELECT AmsNetID FROM GroupDT WHERE (GroupID = @GroupID)))"
        da_MC.SelectCommand = New SQLiteCommand(sql, cnSQLite)
        da_MC.SelectCommand.Parameters.AddWithValue("@GroupID", bytGroupID)
        da_MC.Fill(ds.Machine)

        sql = "SELECT * FROM FormulaHD WHERE (GroupID = @GroupID)"
        da_FH.SelectCommand = New SQLiteCommand(sql, cnSQLite)
        da_FH.SelectCommand.Parameters.AddWithValue("@GroupID", bytGroupID)
        da_FH.Fill(ds.FormulaHD)

        sql = "SELECT * FROM AlarmDesc"
        Call FillFormulaHist()

        sql = "SELECT * FROM SiteInfo WHERE (ID = @SiteID)"
        da_ST.SelectCommand = New SQLiteCommand(sql, cnSQLite)
        da_ST.SelectCommand.Parameters.AddWithValue("@SiteID", bytSiteID)
        da_ST.Fill(ds.SiteInfo)

    End Sub

    Private Sub FillFormulaHist()

        Dim da_FormulaHist As New SQLiteDataAdapter
        Dim da_AlarmHist As New SQLiteDataAdapter

        Dim str_SQL_cmd As String

        str_SQL_cmd = "SELECT * FROM FormulaHist WHERE(TimeStamp >= @DateFrom AND TimeStamp <= @DateTo AND (AmsNetID IN (SELECT AmsNetID FROM GroupDT WHERE (GroupID = @GroupID))))"

        da_FormulaHist.SelectCommand = New SQLiteCommand(str_SQL_cmd, cnSQLite)
        ' The start is a bare date, so the range begins at the start of the From day.
        da_FormulaHist.SelectCommand.Parameters.AddWithValue("@DateFrom", Me.dtpFrom.Value.ToString("yyyy-MM-dd"))
        ' The end date gets 23:59:59 so the whole last day is included. For example, To 3/05/2014
        ' gives "2014-03-05 23:59:59", as System.Data.SQLite writes DateTime columns.
        da_FormulaHist.SelectCommand.Parameters.AddWithValue("@DateTo", Me.dtpTo.Value.ToString("yyyy-MM-dd") & " 23:59:59")
        da_FormulaHist.SelectCommand.Parameters.AddWithValue("@GroupID", bytGroupID)

        da_FormulaHist.Fill(ds.FormulaHist)

        ' Rows seen before any start row keep this placeholder as their StartTime.
        Dim dtm_LastStartTime As Date = #1/1/1970#


        ' Carries the time of the last row whose Description is 0 or 4 onto every row that follows
        ' it, in the order the rows were filled. For example, a 0 at 08:00 followed by a 2 at
        ' 08:10 gives both rows a StartTime of 08:00.
        For Each dr As DataRow In ds.FormulaHist.Rows()
            If dr.Item("Description") = 0 Or dr.Item("Description") = 4 Then
                dtm_LastStartTime = dr.Item("TimeStamp")
            End If
            dr.Item("StartTime") = dtm_LastStartTime
        Next


        str_SQL_cmd = "SELECT * FROM AlarmHist WHERE (AmsNetID IN" & _
            "(SELECT AmsNetID FROM GroupDT WHERE (DateInit >= @DateFrom AND DateInit <= @DateTo AND GroupID = @GroupID))) ORDER BY DateInit"

        da_AlarmHist.SelectCommand = New SQLiteCommand(str_SQL_cmd, cnSQLite)
        da_AlarmHist.SelectCommand.Parameters.AddWithValue("@DateFrom", Me.dtpFrom.Value.ToString("yyyy-MM-dd"))
        da_AlarmHist.SelectCommand.Parameters.AddWithValue("@DateTo", Me.dtpTo.Value.ToString("yyyy-MM-dd") & " 23:59:59")
        da_AlarmHist.SelectCommand.Parameters.AddWithValue("@GroupID", bytGroupID)

        da_AlarmHist.Fill(ds.AlarmHist)

    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Call RefreshReport()
    End Sub

    Private Sub RefreshReport()

        Dim rpt As New CR_FormulaHist
        ' The collection is taken from this report instance, so SetDateRange changes the report's
        ' own DateRange field.
        Dim myParameterFields As ParameterFields = rpt.ParameterFields

        ' Without these clears, each refresh would add rows on top of the previous fill.
        ds.FormulaHist.Clear()
        ds.AlarmHist.Clear()

        Call FillFormulaHist()

        ' The report takes the data when it is set, so it is bound after the refill.
        rpt.SetDataSource(ds)
        CrystalReportViewer1.ReportSource = rpt

        ' Short date strings are passed, and SetDateRange appends the end-of-day time to the upper
        ' bound.
        SetDateRange(myParameterFields, dtpFrom.Value.ToShortDateString, dtpTo.Value.ToShortDateString)


        rpt.SetParameterValue("bolFormulaGroup", Me.chkGroupFormulas.Checked)
        rpt.SetParameterValue("bolAlarmCrossRef", Me.chkCrossRefAlarms.Checked)
        rpt.SetParameterValue("bolSummarize", Me.chkSummarize.Checked)

        Me.CrystalReportViewer1.Refresh()

    End Sub

    Private Sub SetDateRange(ByVal myParameterFields As ParameterFields, ByVal startDate As String, ByVal endDate As String)

        Dim myParameterField As ParameterField

        ' The report must define a parameter named DateRange.
        myParameterField = myParameterFields.Item("DateRange")

        Dim myParameterRangeValue As New ParameterRangeValue

        myParameterRangeValue.StartValue = startDate
        myParameterRangeValue.EndValue = endDate & " 23:59:59"
        myParameterRangeValue.LowerBoundType = RangeBoundType.BoundInclusive
        myParameterRangeValue.UpperBoundType = RangeBoundType.BoundInclusive

        ' Clearing first leaves exactly one range value on the parameter.
        myParameterField.CurrentValues.Clear()
        myParameterField.CurrentValues.Add(myParameterRangeValue)
    End Sub

    ' Add a min data range limit when From field changes
    Private Sub dtpFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpFrom.Validating

        ' The order of the MinDate and MaxDate assignments depends on the old MaxDate, because a
        ' DateTimePicker rejects a MinDate above its MaxDate. When From is already below MaxDate,
        ' MinDate is set first. Otherwise MaxDate is raised first.
        If dtpTo.MaxDate > dtpFrom.Value Then

            dtpTo.MinDate = dtpFrom.Value
            ' With conMaxRange at 30, a From 45 days back allows To up to 15 days back, and a From
            ' 10 days back allows To up to today. The span never exceeds 30 days.
            If dtpFrom.Value < Date.Today.AddDays(-conMaxRange) Then
                dtpTo.MaxDate = dtpFrom.Value.AddDays(conMaxRange)
            Else
                dtpTo.MaxDate = Date.Today

            End If
        Else

            If dtpFrom.Value < Date.Today.AddDays(-conMaxRange) Then
                dtpTo.MaxDate = dtpFrom.Value.AddDays(conMaxRange)
            Else
                dtpTo.MaxDate = Date.Today
            End If

            dtpTo.MinDate = dtpFrom.Value

        End If

        ' A To value left outside the new limits is reset to From, giving a one-day range.
        If (dtpTo.Value < dtpTo.MinDate Or dtpTo.Value > dtpTo.MaxDate) Then
            dtpTo.Value = dtpFrom.Value
        End If

    End Sub


    Private Sub chkCrossRefAlarms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCrossRefAlarms.CheckedChanged
        ' Summarize and the alarm cross-reference exclude each other.
        If Me.chkCrossRefAlarms.Checked Then
            Me.chkSummarize.Checked = False
        End If
    End Sub

    Private Sub chkGroupFormulas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGroupFormulas.CheckedChanged
        ' Summarize requires grouping, so turning grouping off clears it.
        If Not Me.chkGroupFormulas.Checked Then
            Me.chkSummarize.Checked = False
        End If
    End Sub

    Private Sub chkSummarize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSummarize.CheckedChanged
        ' Setting the other boxes here fires their handlers, but those only act on states that do
        ' not lead back here, so the handlers do not loop.
        If Me.chkSummarize.Checked Then
            Me.chkGroupFormulas.Checked = True
            Me.chkCrossRefAlarms.Checked = False
        End If
    End Sub

End Class
