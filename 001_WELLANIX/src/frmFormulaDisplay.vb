''' <summary>
''' Shows one formula or process of a group as the Print Formula report lists it, and edits it:
''' chemical, fill and drain lines go in before the selected line, Delete takes the selected line
''' out, and Save writes header, lines and step names back. frmMenu sets the four fields below
''' before Show, because Load reads them.
''' </summary>
Friend Class frmFormulaDisplay
    Inherits System.Windows.Forms.Form

    Public bytGroupID As Byte
    Public bytSiteID As Byte
    Public bytID As Byte
    Public eEO As modSELRENO.EnumEditOptions

    Dim stGroupHD As ST_GroupHD
    Dim stParamFC As ST_ParamFC
    Dim stFormulaHD As ST_FormulaHD
    Dim stFormulas() As ST_Formula                  'Lines 1..255; slot 0 is never used
    Dim stFormulas_Mem() As ST_Formula              'Copy as loaded or last saved
    Dim stFormulaProcDT() As ST_FormulaStep         'Step names 1..64
    Dim stFormulaProcDT_Mem() As ST_FormulaStep
    ' One entry per list row: the line the row stands for, and whether the row is a step heading.
    ' A heading stands for the first line of its step.
    Dim arrRowLine As New List(Of UInt16)
    Dim arrRowIsStep As New List(Of Boolean)

    Private Sub frmFormulaDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetGroupHD(bytGroupID, stGroupHD, False)
        stParamFC = GetParamFC_DB(bytGroupID)
        stFormulaHD = GetFormulaProcHD_DB(bytID, bytGroupID, eEO)
        stFormulas = GetFormulaDB(bytID, bytGroupID, eEO)
        ' A formula with no stored lines gets its end line here, before the copy is taken, so an
        ' untouched new formula does not count as changed.
        CheckForEOF(stFormulas)
        stFormulaProcDT = GetFormulaStepsDB(bytID, bytGroupID, eEO)
        stFormulas_Mem = stFormulas.Clone
        stFormulaProcDT_Mem = stFormulaProcDT.Clone

        Me.Text = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula ", "Process ") & bytID & " - " & Trim(stFormulaHD.strName)
        ListLines()
        lstFormula.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the lines as frmFormulaRpt does: a heading for step 1, then each line up to the end
    ''' line, with the next step's heading after each line that ends a step.
    ''' </summary>
    Private Sub ListLines()
        Dim u16Count As UInt16
        Dim bytStepNo As Byte
        Dim u16MaxSoilWt As UInt16
        Dim intTop As Integer = lstFormula.SelectedIndex

        u16MaxSoilWt = Convert.ToUInt16(SoiledWt(stFormulaHD.MaxCleanWeight, Convert.ToUInt16(stFormulaHD.SoilFactor)))

        lstFormula.BeginUpdate()
        lstFormula.Items.Clear()
        arrRowLine.Clear()
        arrRowIsStep.Clear()

        bytStepNo = 1
        AddStepRow(bytStepNo, 1)
        For u16Count = 1 To conMaxInst
            AddRow((u16Count.ToString & ".").PadRight(6) & TranslateInst(bytGroupID, stFormulas(u16Count), stGroupHD.Metric, stParamFC, u16MaxSoilWt, stGroupHD.MachineType), u16Count, False)
            If stFormulas(u16Count).eInst = E_INSTRUCTIONS.INST_EOF Then
                Exit For
            End If
            If stFormulas(u16Count).eInst = E_INSTRUCTIONS.INST_STEP_TIME Or
               (stGroupHD.MachineType = E_MACHINE_TYPES.MT_VOC And stFormulas(u16Count).eInst = E_INSTRUCTIONS.INST_VOC_STRIP) Then
                If bytStepNo < conMaxSteps Then
                    bytStepNo += 1
                    AddStepRow(bytStepNo, u16Count + 1)
                End If
            End If
        Next
        lstFormula.EndUpdate()

        ' The same row stays selected, or the last one when the list got shorter.
        lstFormula.SelectedIndex = Math.Min(intTop, lstFormula.Items.Count - 1)
    End Sub

    Private Sub AddStepRow(bytStepNo As Byte, u16Line As UInt16)
        If Len(stFormulaProcDT(bytStepNo).strName) > 0 Then
            AddRow(">>>>> " & stFormulaProcDT(bytStepNo).strName.Trim & " (Step " & bytStepNo & ")", u16Line, True)
        Else
            AddRow(">>>>> ***  Empty  *** (Step " & bytStepNo & ")", u16Line, True)
        End If
    End Sub

    Private Sub AddRow(strRow As String, u16Line As UInt16, bStep As Boolean)
        lstFormula.Items.Add(strRow)
        arrRowLine.Add(u16Line)
        arrRowIsStep.Add(bStep)
    End Sub

    ''' <summary>
    ''' The line of the selected row; with no row selected, the end line, the list's last row.
    ''' </summary>
    Private Function SelectedLine() As UInt16
        If lstFormula.SelectedIndex < 0 Then Return arrRowLine(arrRowLine.Count - 1)
        Return arrRowLine(lstFormula.SelectedIndex)
    End Function

    Private Sub cmdChem_Click(sender As Object, e As EventArgs) Handles cmdChem.Click
        Dim frmChem As New frmInputChemParam
        Dim u16Line As UInt16 = SelectedLine()
        Dim stChem As ST_Formula
        Dim i As Byte

        frmChem.ParamFC = stParamFC
        frmChem.ShowDialog()
        If frmChem.Submit Then
            ' One line a chosen chemical, in channel order, each before the selected line.
            For i = 1 To conMaxChemicals
                If frmChem.ChemicalSelected(i) Then
                    If Not ShiftInst(1, u16Line, stFormulas) Then Exit For
                    stChem = New ST_Formula
                    stChem.eInst = E_INSTRUCTIONS.INST_CHEM
                    stChem.intParam1 = frmChem.ChemicalInstType(i)
                    stChem.intParam2 = i
                    stChem.intParam3 = frmChem.ChemicalParam(i)
                    stFormulas(u16Line) = stChem
                    u16Line += 1
                End If
            Next
            CheckForEOF(stFormulas)
            ListLines()
        End If
        frmChem.Dispose()
    End Sub

    Private Sub cmdFill_Click(sender As Object, e As EventArgs) Handles cmdFill.Click
        Dim frmFill As New frmInputFillParam
        Dim u16Line As UInt16 = SelectedLine()
        ' A fill is a level and temperature line followed by its zone waters line.
        Dim bEdit As Boolean = stFormulas(u16Line).eInst = E_INSTRUCTIONS.INST_LEVEL_TEMP

        frmFill.bytGroupID = bytGroupID
        frmFill.Metric = stGroupHD.Metric
        If bEdit Then
            frmFill.LvlTempInst = stFormulas(u16Line)
            frmFill.ZoneWaterInst = stFormulas(u16Line + 1)
        Else
            frmFill.LvlTempInst.eInst = E_INSTRUCTIONS.INST_LEVEL_TEMP
            frmFill.ZoneWaterInst.eInst = E_INSTRUCTIONS.INST_ZONE_WATERS
        End If
        frmFill.ShowDialog()
        If frmFill.Submit AndAlso (bEdit OrElse (u16Line < conMaxInst AndAlso ShiftInst(2, u16Line, stFormulas))) Then
            stFormulas(u16Line) = frmFill.LvlTempInst
            stFormulas(u16Line + 1) = frmFill.ZoneWaterInst
            CheckForEOF(stFormulas)
            ListLines()
        End If
        frmFill.Dispose()
    End Sub

    Private Sub cmdDrain_Click(sender As Object, e As EventArgs) Handles cmdDrain.Click
        Dim frmDrain As New frmInputDrainParam
        Dim u16Line As UInt16 = SelectedLine()
        Dim bEdit As Boolean = stFormulas(u16Line).eInst = E_INSTRUCTIONS.INST_STEP_DRAIN Or
                               stFormulas(u16Line).eInst = E_INSTRUCTIONS.INST_TIMED_DRAIN

        frmDrain.bytGroupID = bytGroupID
        frmDrain.Metric = stGroupHD.Metric
        If bEdit Then frmDrain.DrainInst = stFormulas(u16Line)
        frmDrain.ShowDialog()
        If frmDrain.Submit AndAlso (bEdit OrElse ShiftInst(1, u16Line, stFormulas)) Then
            stFormulas(u16Line) = frmDrain.DrainInst
            CheckForEOF(stFormulas)
            ListLines()
        End If
        frmDrain.Dispose()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        ' A step heading is not a line, and the end line always stays.
        If lstFormula.SelectedIndex < 0 OrElse arrRowIsStep(lstFormula.SelectedIndex) Then Exit Sub
        If stFormulas(SelectedLine()).eInst = E_INSTRUCTIONS.INST_EOF Then Exit Sub
        ShiftInst(-1, SelectedLine(), stFormulas)
        ListLines()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        SaveFormula()
    End Sub

    ''' <summary>
    ''' The header goes first: its delete also takes the old lines and step names with it where
    ''' foreign keys are on, and the new lines need the header row.
    ''' </summary>
    Private Sub SaveFormula()
        PutFormulaProcHD_DB(bytGroupID, bytID, stFormulaHD, eEO)
        PutFormulaDB(bytGroupID, bytID, stFormulas, eEO)
        PutFormulaStepsDB(bytGroupID, bytID, stFormulaProcDT, eEO)
        stFormulas_Mem = stFormulas.Clone
        stFormulaProcDT_Mem = stFormulaProcDT.Clone
    End Sub

    Private Sub frmFormulaDisplay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If arrFormulaDiff(stFormulas, stFormulas_Mem) Or FormulaStepsDiff(stFormulaProcDT, stFormulaProcDT_Mem) Then
            Select Case MsgBox("Save changes to " & Me.Text & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Close")
                Case MsgBoxResult.Yes
                    SaveFormula()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub
End Class
