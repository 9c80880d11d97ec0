Imports CrystalDecisions.CrystalReports.Engine

''' <summary>Reports: Print Formula, Formula History and Alarm History, opened from the Reports menu.</summary>
Public Class ReportTests

    ''' <summary>
    ''' Midnight at the start of yesterday. The history rows are placed around it and around today's
    ''' midnight to probe both edges of the default range.
    ''' </summary>
    Private ReadOnly dtmYesterday As Date = Date.Today.AddDays(-1)

    ''' <summary>A fresh database whose site 1 / group 1 are current, with machine A in group 1 and B in none.</summary>
    Private Sub FreshWithMachines()
        Fresh()
        WELLANIX.My.MySettings.Default.SelectedSite = 1
        WELLANIX.My.MySettings.Default.SelectedGroup = 1
        ' A and B share site 1, but only A is in group 1, so B's rows show whether a report keeps
        ' to the current group.
        Exec("INSERT INTO Machine (AmsNetID, SiteID, NetID, NAME) VALUES ('A', 1, 1, 'Washer A'), ('B', 1, 2, 'Washer B')")
        Exec("INSERT INTO GroupDT (ID, GroupID, AmsNetID) VALUES (1, 1, 'A')")
    End Sub

    Private Sub Exec(strSQL As String, ParamArray values() As Object)
        Using cmd As New SQLiteCommand(strSQL, cnSQLite)
            ' The values bind by position to @p0, @p1 and so on, in the order they are passed.
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub AddFormulaHist(strNetID As String, dtmStamp As Date, intDescription As Integer)
        ' Only the machine, the time and Description vary; FormulaID and Bags are fixed at 1.
        Exec("INSERT INTO FormulaHist (AmsNetID, FormulaID, TimeStamp, Description, Bags) VALUES (@p0, 1, @p1, @p2, 1)",
             strNetID, dtmStamp, intDescription)
    End Sub

    Private Sub AddAlarmHist(strNetID As String, intCode As Integer, dtmInit As Date)
        ' @p2 fills both DateInit and DateCleared, so each alarm clears at the moment it starts.
        Exec("INSERT INTO AlarmHist (AmsNetID, AH_Code, DateInit, DateCleared) VALUES (@p0, @p1, @p2, @p2)", strNetID, intCode, dtmInit)
    End Sub

    <Fact>
    Public Sub PrintFormulaListsStepHeadingsAndNumberedLinesUpToEndOfFormula()
        FreshWithMachines()
        ' Formula 1, Towels, has a MaxCleanWeight of 100, the same 100 later passed to
        ' TranslateInst.
        Exec("INSERT INTO FormulaHD (GroupID, Formula, Name, MaxCleanWeight, DryerFormula, Notes, TimeStamp, WetOutRatio, SoilFactor, " &
             "ExtractedWaterRetention) VALUES (1, 1, 'Towels', 100, 0, '', @p0, 1, 1, 1)", Date.Now)
        ' Blank, step time, blank, end of formula, blank. The blank after the end line must not be
        ' listed.
        Dim insts = {E_INSTRUCTIONS.INST_BLANK, E_INSTRUCTIONS.INST_STEP_TIME, E_INSTRUCTIONS.INST_BLANK, E_INSTRUCTIONS.INST_EOF,
                     E_INSTRUCTIONS.INST_BLANK}
        For i = 0 To insts.Length - 1
            Exec("INSERT INTO Formula (GroupID, Formula, Line, Instruction, Param1, Param2, Param3) VALUES (1, 1, @p0, @p1, 600, 0, 0)",
                 i + 1, CInt(insts(i)))
        Next
        ' Only step 1 has a name. Step 2, which begins after the step time, is listed as '***
        ' Empty  ***'.
        Exec("INSERT INTO FormulaSteps (GroupID, Formula, Step, Name) VALUES (1, 1, 1, 'Prewash')")

        ' Opened as Reports > Print Formula opens it for formula 1, but on its own: the menu can't be shown
        ' behind the key check, and Mono loads no MDI child of a hidden parent.
        Dim frm As New frmFormulaRpt With {.bytGroupID = 1, .bytSiteID = 1, .bytID = 1}
        frm.Show()
        Try
            Dim rows = frm.dsFormulaRpt.FormulaRptDT.Rows.Cast(Of DataRow)().Select(Function(dr) dr("Line") & " " & dr("TranslatedInst")).ToList()
            Dim stFormula As ST_Formula
            stFormula.eInst = E_INSTRUCTIONS.INST_EOF
            Assert.Equal(6, rows.Count)
            Assert.Equal(">>>>> Prewash (Step 1)", rows(0))
            Assert.StartsWith("1. ", rows(1))
            Assert.StartsWith("2. ", rows(2))
            Assert.Equal(">>>>> ***  Empty  *** (Step 2)", rows(3))
            Assert.StartsWith("3. ", rows(4))
            ' The end line's text is built by the same translation, from group 1's parameters and
            ' a weight of 100.
            Assert.Equal("4. " & TranslateInst(1, stFormula, False, GetParamFC_DB(1), 100, 0), rows(5))
            Assert.Equal("Towels", frm.dsFormulaRpt.FormulaHD.Rows(0)("Name"))
            Assert.Equal("Default Washers", frm.dsFormulaRpt.GroupHD.Rows(0)("Name"))
            Assert.Equal("New Laundry", frm.dsFormulaRpt.SiteInfo.Rows(0)("Name"))
            ' The viewer found the embedded report and a data source for each of its data sets.
            Dim viewer = frm.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().Single()
            ' The viewer's first control is its panel. Each label there holds a data set name when
            ' a source of that name was supplied, and a not-supplied message otherwise, so four
            ' matching names show all four sources were found.
            Dim texts = viewer.Controls(0).Controls.OfType(Of Label)().Select(Function(l) l.Text).ToList()
            Assert.Equal({"dsFormulaRpt_FormulaRptDT", "dsFormulaRpt_SiteInfo", "dsFormulaRpt_FormulaHD", "dsFormulaRpt_GroupHD"}, texts)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>"TimeStamp StartTime" of each FormulaHist row the report holds, as month-day and time.</summary>
    Private Shared Function StartTimes(rpt As ReportDocument) As List(Of String)
        ' Both TimeStamp and StartTime are formatted, so a row's start can be compared with its
        ' own time.
        Return rpt.DataSource.Tables("FormulaHist").Rows.Cast(Of DataRow)().
            Select(Function(dr) Format(dr("TimeStamp"), "MM-dd HH:mm:ss") & " " & Format(dr("StartTime"), "MM-dd HH:mm:ss")).ToList()
    End Function

    <Fact>
    Public Sub FormulaHistoryKeepsTheGroupsRowsFromToAndGivesEachTheLastStartTime()
        FreshWithMachines()
        ' The times are one second before yesterday, yesterday's midnight, 08:00, 09:00, 12:00,
        ' yesterday's last second and today's midnight. Only the five within yesterday fall in the
        ' default range.
        AddFormulaHist("A", dtmYesterday.AddSeconds(-1), 0)
        AddFormulaHist("A", dtmYesterday, 1)
        AddFormulaHist("A", dtmYesterday.AddHours(8), 0)
        AddFormulaHist("A", dtmYesterday.AddHours(9), 2)
        AddFormulaHist("A", dtmYesterday.AddHours(12), 4)
        AddFormulaHist("A", dtmYesterday.AddDays(1).AddSeconds(-1), 3)
        AddFormulaHist("A", Date.Today, 0)
        ' B is outside group 1, so its row is left out although its time is in range.
        AddFormulaHist("B", dtmYesterday.AddHours(10), 0)
        ' Of these alarms, only code 7 both belongs to A and lies inside the range.
        AddAlarmHist("A", 7, dtmYesterday.AddHours(9))
        AddAlarmHist("A", 8, Date.Today)
        AddAlarmHist("B", 9, dtmYesterday.AddHours(9))

        Dim lstLoad As List(Of String) = Nothing, lstRefresh As List(Of String) = Nothing
        Dim rpt As ReportDocument = Nothing
        ' The handler reads the report as loaded. It then turns off summarizing, moves the from
        ' date one day back and refreshes.
        Using m As New Modal(Sub(f)
                                 Dim frm = DirectCast(f, frmCR_FormulaHist)
                                 rpt = frm.CrystalReportViewer1.ReportSource
                                 lstLoad = StartTimes(rpt)
                                 frm.chkSummarize.Checked = False
                                 frm.dtpFrom.Value = dtmYesterday.AddDays(-1)
                                 frm.cmdRefresh.PerformClick()
                                 ' The report is read again after Refresh, so the checks below see
                                 ' the refreshed one.
                                 rpt = frm.CrystalReportViewer1.ReportSource
                                 lstRefresh = StartTimes(rpt)
                                 frm.Close()
                             End Sub)
            WELLANIX.My.MyProject.Forms.frmMenu.FormulaHistoryToolStripMenuItem.PerformClick()
        End Using
        Try
            Dim Y = Format(dtmYesterday, "MM-dd "), T = Format(dtmYesterday.AddDays(-1), "MM-dd ")
            ' Rows with Description 0 or 4 are their own start. Rows with 1, 2 or 3 take the
            ' latest earlier start in range, so 09:00 and 23:59:59 take 08:00 and 12:00. The
            ' 00:00:00 row, with no earlier start in range, shows 01-01 00:00:00.
            Assert.Equal({Y & "00:00:00 01-01 00:00:00", Y & "08:00:00 " & Y & "08:00:00", Y & "09:00:00 " & Y & "08:00:00",
                          Y & "12:00:00 " & Y & "12:00:00", Y & "23:59:59 " & Y & "12:00:00"}, lstLoad)
            ' After widening, the row one second before yesterday is in range and becomes the
            ' start of yesterday's 00:00:00 row.
            Assert.Equal(T & "23:59:59 " & T & "23:59:59", lstRefresh(0))
            Assert.Equal(Y & "00:00:00 " & T & "23:59:59", lstRefresh(1))
            ' Today's row stays out, which leaves six rows.
            Assert.Equal(6, lstRefresh.Count)
            Assert.Equal({7}, rpt.DataSource.Tables("AlarmHist").Rows.Cast(Of DataRow)().Select(Function(dr) CInt(dr("AH_Code"))))
            ' Unchecking summarize gives False, and bolFormulaGroup is True.
            Assert.Equal(New Object() {False}, rpt.ParameterFields("bolSummarize").CurrentValues)
            Assert.Equal(New Object() {True}, rpt.ParameterFields("bolFormulaGroup").CurrentValues)
        Finally
            ' The form came from the menu as its default instance, so that instance is the one
            ' disposed.
            WELLANIX.My.MyProject.Forms.frmCR_FormulaHist.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AlarmHistoryKeepsTheGroupsMachinesAlarmsFromToOnly()
        FreshWithMachines()
        ' Codes 1 to 4 sit at the edges of the default range, which runs from eight days back to
        ' today's midnight. Code 5 belongs to B.
        AddAlarmHist("A", 1, Date.Today.AddDays(-8).AddSeconds(-1))
        AddAlarmHist("A", 2, Date.Today.AddDays(-8))
        AddAlarmHist("A", 3, Date.Today.AddSeconds(-1))
        AddAlarmHist("A", 4, Date.Today)
        AddAlarmHist("B", 5, Date.Today.AddDays(-3))

        Dim rpt As ReportDocument = Nothing, rptRefresh As ReportDocument = Nothing
        Using m As New Modal(Sub(f)
                                 Dim frm = DirectCast(f, frmCR_AlarmHist)
                                 rpt = frm.CrystalReportViewer1.ReportSource
                                 frm.dtpFrom.Value = Date.Today.AddDays(-9)
                                 frm.cmdRefresh.PerformClick()
                                 rptRefresh = frm.CrystalReportViewer1.ReportSource
                                 f.Close()
                             End Sub)
            WELLANIX.My.MyProject.Forms.frmMenu.AlarmHistoryToolStripMenuItem.PerformClick()
        End Using
        Try
            ' The default range starts at midnight eight days back, inclusive, and ends before
            ' today's midnight. Code 2, at that midnight, is in, and code 4, at today's midnight,
            ' is out.
            Assert.Equal({2, 3}, rpt.DataSource.Tables("AlarmHist").Rows.Cast(Of DataRow)().Select(Function(dr) CInt(dr("AH_Code"))))
            ' A from date nine days back brings code 1 in, while B's code 5 stays out.
            Assert.Equal({1, 2, 3}, rptRefresh.DataSource.Tables("AlarmHist").Rows.Cast(Of DataRow)().Select(Function(dr) CInt(dr("AH_Code"))))
            Assert.Equal(New Object() {True}, rpt.ParameterFields("bolGroupAlarms").CurrentValues)
        Finally
            WELLANIX.My.MyProject.Forms.frmCR_AlarmHist.Dispose()
        End Try
    End Sub

End Class
