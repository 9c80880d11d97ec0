Imports System.Data.SQLite
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCR_AlarmHist

    ''' <summary>
    ''' The caller must set both IDs before showing the form, because Load queries with them.
    ''' </summary>
    Public bytGroupID As Byte
    Public bytSiteID As Byte

    Dim ds As New DS_SELRENO

    ''' <summary>
    ''' Number of days the To date may reach past From. For example, From 40 days ago gives a To
    ''' limit of 10 days ago.
    ''' </summary>
    Private Const conMaxRange As Byte = 30
    Private Const conMinDate As Date = #11/16/2010#

    Private Sub frmCR_AlarmHist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadDS()
        ' The default window runs from 8 days ago to yesterday. Load does not apply the 30-day
        ' cap.
        dtpFrom.Value = Date.Today.AddDays(-8)
        dtpFrom.MaxDate = Date.Today
        dtpFrom.MinDate = conMinDate 'Nov 16, 2010
        ' The designer gives dtpTo a fixed past MaxDate, so it is raised to today before the value
        ' below is set.
        dtpTo.MaxDate = Date.Today
        ' To can never be earlier than From. The validating handler keeps this rule when From
        ' changes.
        dtpTo.MinDate = dtpFrom.Value
        dtpTo.Value = Date.Today.AddDays(-1)    'Put on yesterday
        RefreshReport()

    End Sub

    Private Sub LoadDS()

        Dim qrGroup As New SQLiteDataAdapter
        Dim qrGroupDT As New SQLiteDataAdapter
        Dim qrSiteInfo As New SQLiteDataAdapter
        Dim qrMachine As New SQLiteDataAdapter
        Dim strSQL As String

        ' Every table is emptied first so rows from a previous load are not kept.
        ds.Clear()
        strSQL = "SELECT * FROM Machine WHERE " & _
            "(AmsNetID IN (SELECT AmsNetID FROM GroupDT WHERE (GroupID = " & _
            bytGroupID & ")))"
        qrMachine.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        qrMachine.Fill(ds.Machine)

        strSQL = "SELECT * FROM GroupHD WHERE ID = " & bytGroupID
        qrGroup.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        qrGroup.Fill(ds.GroupHD)

        strSQL = "SELECT * FROM GroupDT WHERE (GroupID = " & bytGroupID & ")"
        qrGroupDT.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        qrGroupDT.Fill(ds.GroupDT)

        strSQL = "SELECT * FROM AlarmDesc"


        strSQL = "SELECT * FROM SiteInfo WHERE (ID = " & bytSiteID & ")"
        qrSiteInfo.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        qrSiteInfo.Fill(ds.SiteInfo)

        FillAlarmHist()

    End Sub

    Private Sub FillAlarmHist()

        Dim qrAlarmHist As New SQLiteDataAdapter
        Dim strSQL As String

        ' The end bound carries 23:59:59 so alarms from the whole To day are included.
        strSQL = "SELECT * FROM AlarmHist WHERE (AmsNetID IN(SELECT AmsNetID FROM GroupDT WHERE (DateInit >= '" & _
            dtpFrom.Value.ToString("yyyy-MM-dd") & "' AND DateInit <= '" & _
            dtpTo.Value.ToString("yyyy-MM-dd") & " 23:59:59' AND GroupID = " & _
            bytGroupID & "))) ORDER BY DateInit"
        qrAlarmHist.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        qrAlarmHist.Fill(ds.AlarmHist)

    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        ds.FormulaHist.Clear()
        RefreshReport()

    End Sub

    Private Sub RefreshReport()

        Dim rptCrystal As New CR_AlarmHist
        Dim rpParam As ParameterFields

        rpParam = rptCrystal.ParameterFields
        ' AlarmHist is emptied before the refill so each refresh holds only the current date
        ' range. The report takes the data when it is set, so it is set after the refill.
        ds.AlarmHist.Clear()
        FillAlarmHist()
        rptCrystal.SetDataSource(ds)
        CrystalReportViewer1.ReportSource = rptCrystal

        SetDateRange(rpParam, dtpFrom.Value.ToShortDateString, dtpTo.Value.ToShortDateString)
        rptCrystal.SetParameterValue("bolGroupAlarms", chkGroupAlarms.Checked)
        CrystalReportViewer1.Refresh()

    End Sub

    Private Sub SetDateRange(ByVal myParameterFields As ParameterFields, ByVal startDate As String, ByVal endDate As String)
        Dim myParameterField As ParameterField
        Dim myParameterRangeValue As ParameterRangeValue

        myParameterField = myParameterFields.Item("DateRange")
        myParameterRangeValue = New ParameterRangeValue
        myParameterRangeValue.StartValue = startDate
        ' Both bounds are inclusive and the end time is added, so a To date of day D covers up to
        ' D 23:59:59, matching the query.
        myParameterRangeValue.EndValue = endDate & " 23:59:59"
        myParameterRangeValue.LowerBoundType = RangeBoundType.BoundInclusive
        myParameterRangeValue.UpperBoundType = RangeBoundType.BoundInclusive
        ' Old values are cleared so only one range is ever passed.
        myParameterField.CurrentValues.Clear()
        myParameterField.CurrentValues.Add(myParameterRangeValue)
    End Sub

    Private Sub dtpFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpFrom.Validating

        '///////////////////////////////////////////////////////////////////////////////////////////////
        '   Purpose:    Keep the FROM DATE and TO DATE within about a month of the original
        '               query.  This will keep the program from pulling really big files
        '               into this report for graphing/tabulation.  It ensures that there
        '               is a resonable delay at load time and also when refreshing the report.
        '   Inputs:     None
        '   Outputs:    None
        '///////////////////////////////////////////////////////////////////////////////////////////////

        If dtpTo.MaxDate > dtpFrom.Value Then

            'Make sure line after this as well as the set minimum (In the From set event)
            dtpTo.MinDate = dtpFrom.Value
            'Don't go past max
            If dtpFrom.Value < Date.Today.AddDays(-conMaxRange) Then _
                dtpTo.MaxDate = dtpFrom.Value.AddDays(conMaxRange) _
            Else _
                dtpTo.MaxDate = Date.Today

        Else

            'Don't go past max
            If dtpFrom.Value < Date.Today.AddDays(-conMaxRange) Then _
                dtpTo.MaxDate = dtpFrom.Value.AddDays(conMaxRange) _
            Else _
                dtpTo.MaxDate = Date.Today
            ' MaxDate was raised above From just before this line. DateTimePicker rejects a
            ' MinDate above its MaxDate, so in this branch MinDate must come last.
            dtpTo.MinDate = dtpFrom.Value

        End If

        'If the DTP "To" is out of range them set it to From
        If dtpTo.Value < dtpTo.MinDate Or dtpTo.Value > dtpTo.MaxDate Then dtpTo.Value = dtpFrom.Value


    End Sub


End Class
