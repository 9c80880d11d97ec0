' Builds a printable listing of one formula for the report viewer. On load it fills dsFormulaRpt
' from SQLite and writes one FormulaRptDT row per translated instruction, with a step-name marker
' row before each step. The group header, formula header and site info rows come from the SQLite
' tables, keyed by the public ID fields. Those fields must be set before the form loads, because
' LoadDS reads them. Pressing Escape closes the form.
Imports System.Data.SQLite


Public Class frmFormulaRpt

    ''' <summary>
    ''' Set by the caller before the form is shown; bytGroupID and bytID are keys for every query
    ''' and lookup in LoadDS.
    ''' </summary>
    Public bytGroupID As Byte
    Public bytSiteID As Byte
    Public bytID As Byte                           'Current Formula Number viewed

    ''' <summary>
    ''' Filled by GetGroupHD in LoadDS; its Metric and MachineType drive the translation of each
    ''' instruction and the VOC step-break rule.
    ''' </summary>
    Dim stGroupHD As ST_GroupHD

    ''' <summary>
    ''' The dataset must be filled before RefreshReport, or the viewer renders empty tables.
    ''' </summary>
    Private Sub frmFormulaRpt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Load the dataset
        LoadDS()

        'Show the report
        ReportViewer1.RefreshReport()
    End Sub
    'Fill the dataset for the reports
    Private Sub LoadDS()


        Dim strSQL As String
        Dim adFormulaDT As New SQLiteDataAdapter
        Dim adGroupHD As New SQLiteDataAdapter
        Dim adFormulaHD As New SQLiteDataAdapter
        Dim adSiteInfo As New SQLiteDataAdapter

        ' The loop reads indices 1 to conMaxInst only.
        Dim stFormulas(conMaxInst) As ST_Formula                                     'Formula instructions
        Dim stFormulaProcHD As ST_FormulaHD                                          'Formula procedure header
        ' Indexed by bytStepNo, which starts at 1, so index 0 is never shown.
        Dim stFormulaProcDT(255) As ST_FormulaStep
        Dim dwFormulaRow As DataRow


        'Clear all
        dsFormulaRpt.Clear()


        'Load local group header from the database.
        strSQL = "SELECT * FROM GroupHD " &
                 "WHERE ID = " & bytGroupID
        adGroupHD.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        adGroupHD.Fill(dsFormulaRpt.GroupHD)

        'Load local formula header from the database.
        strSQL = "SELECT * FROM FormulaHD " &
                 "WHERE (GroupID = " & bytGroupID & " AND Formula = " & bytID & ")"
        adFormulaHD.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        adFormulaHD.Fill(dsFormulaRpt.FormulaHD)


        strSQL = "SELECT * FROM SiteInfo " &
                         "WHERE (ID = " & bytSiteID & ")"
        adSiteInfo.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        adSiteInfo.Fill(dsFormulaRpt.SiteInfo)

        'Get the formula from the database.
        stFormulas = GetFormulaDB(bytID, bytGroupID, EnumEditOptions.EO_Formulas)

        'GetProcHD
        stFormulaProcHD = GetFormulaProcHD_DB(bytID, bytGroupID, EnumEditOptions.EO_Formulas)

        'Load the Processing DT (steps)
        stFormulaProcDT = modSELRENO.GetFormulaStepsDB(bytID, bytGroupID, EnumEditOptions.EO_Formulas)

        Dim u16Count As UInt16
        Dim strLine As String
        Dim u16MaxSoilWt As UInt16
        Dim bytStepNo As Byte
        Dim stParamFC As ST_ParamFC


        dwFormulaRow = dsFormulaRpt.FormulaRptDT.NewRow

        ' SoiledWt's result is converted to UInt16, so a negative value or one above 65535 throws
        ' OverflowException.
        u16MaxSoilWt = Convert.ToUInt16(SoiledWt(stFormulaProcHD.MaxCleanWeight, Convert.ToUInt16(stFormulaProcHD.SoilFactor)))

        'Get the group header
        GetGroupHD(bytGroupID, stGroupHD, False)

        'Get the FC settings
        stParamFC = GetParamFC_DB(bytGroupID)

        ' A step 1 marker always comes first; a blank step name is shown as the Empty placeholder.
        bytStepNo = 1

        If Len(stFormulaProcDT(bytStepNo).strName) > 0 Then
            dwFormulaRow("Line") = ">>>>>"
            dwFormulaRow("TranslatedInst") = stFormulaProcDT(bytStepNo).strName.Trim & " (Step " & bytStepNo & ")"
        Else
            dwFormulaRow("Line") = ">>>>>"
            dwFormulaRow("TranslatedInst") = "***  Empty  *** (Step " & bytStepNo & ")"
        End If
        dsFormulaRpt.FormulaRptDT.Rows.Add(dwFormulaRow)

        ' Each instruction row is numbered "1.", "2." and so on. The end-of-formula row is itself
        ' added before the loop exits; without it, all conMaxInst rows are listed.
        For u16Count = 1 To conMaxInst

            dwFormulaRow = dsFormulaRpt.FormulaRptDT.NewRow

            strLine = TranslateInst(bytGroupID, stFormulas(u16Count), stGroupHD.Metric, stParamFC, u16MaxSoilWt, stGroupHD.MachineType)

            dwFormulaRow("Line") = u16Count.ToString & "."
            dwFormulaRow("TranslatedInst") = strLine

            dsFormulaRpt.FormulaRptDT.Rows.Add(dwFormulaRow)
            'Quit at the END OF FORMULA instruction
            If stFormulas(u16Count).eInst = E_INSTRUCTIONS.INST_EOF Then
                Exit For
            End If

            ' A step-time instruction, or a VOC strip on a VOC machine, ends the current step. For
            ' example, a step time at instruction 4 gives row "4." followed by the step 2 marker.
            ' Or evaluates both sides, which is harmless here.
            If stFormulas(u16Count).eInst = E_INSTRUCTIONS.INST_STEP_TIME Or
               (stGroupHD.MachineType = E_MACHINE_TYPES.MT_VOC And stFormulas(u16Count).eInst = E_INSTRUCTIONS.INST_VOC_STRIP) Then

                ' The new row is only added while bytStepNo is below conMaxSteps, so no marker
                ' appears past the last step.
                dwFormulaRow = dsFormulaRpt.FormulaRptDT.NewRow
                If bytStepNo < conMaxSteps Then
                    bytStepNo += 1
                    If Len(stFormulaProcDT(bytStepNo).strName) > 0 Then
                        dwFormulaRow("Line") = ">>>>>"
                        dwFormulaRow("TranslatedInst") = stFormulaProcDT(bytStepNo).strName.Trim & " (Step " & bytStepNo & ")"
                    Else
                        dwFormulaRow("Line") = ">>>>>"
                        dwFormulaRow("TranslatedInst") = "***  Empty  *** (Step " & bytStepNo & ")"
                    End If
                    dsFormulaRpt.FormulaRptDT.Rows.Add(dwFormulaRow)
                End If

            End If

        Next

    End Sub

    Private Sub FormulaHDBindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles FormulaHDBindingSource.CurrentChanged

    End Sub

    Private Sub frmFormulaRpt_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
