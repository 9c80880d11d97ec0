''' <summary>
''' Drives frmFormulaDisplay, the formula and process editor, through its buttons and checks both
''' the lines it lists and the rows its Save writes. PutStored writes number 2 of group 1 and Open
''' shows the editor on it. Lines then reads the stored rows back from the database, and Rows reads
''' the list box. Dialogs and message boxes that open during a click are answered by the handlers
''' given to Modal, in the order the windows appear. Each test calls Fresh() first and then builds
''' its rows with PutStored.
''' </summary>
Public Class FormulaDisplayTests

    ''' <summary>Formula or process 2 of group 1: a fill, a step time, a drain and the end line, in two named steps.</summary>
    Private Shared Sub PutStored(eEO As EnumEditOptions)
        ' Only elements 1 to 5 of the lines and 1 to 2 of the steps are filled, and element 0
        ' keeps its default, so the stored lines are numbered from 1.
        Dim stHD As ST_FormulaHD
        Dim stLines(255) As ST_Formula
        Dim stSteps(64) As ST_FormulaStep
        stHD.strName = "Whites"
        stHD.Notes = ""
        stHD.TimeStamp = #2024-01-02#
        ' The parameters are stored numbers, not display units: 100 is listed as 10in, because a
        ' level is kept in tenths, and 120 and 140 are listed as 120F and 140F.
        stLines(1) = Inst(E_INSTRUCTIONS.INST_LEVEL_TEMP, 100, 120, 140)
        stLines(2) = Inst(E_INSTRUCTIONS.INST_ZONE_WATERS, 1, 2, 0)
        ' 300 is listed as 03:00, because a time is stored as minutes times 100 plus seconds; the
        ' input rows in SetupTests also store 1:75 as 215.
        stLines(3) = Inst(E_INSTRUCTIONS.INST_STEP_TIME, 300, 0, 0)
        stLines(4) = Inst(E_INSTRUCTIONS.INST_STEP_DRAIN, 1, 0, 0)
        stLines(5) = Inst(E_INSTRUCTIONS.INST_EOF, 0, 0, 0)
        stSteps(1).strName = "Wash"
        stSteps(2).strName = "Drain"
        ' The header, lines and step names all take the same eEO. EO_Formulas writes the Formula
        ' tables and EO_Processes writes the Process tables.
        PutFormulaProcHD_DB(1, 2, stHD, eEO)
        PutFormulaDB(1, 2, stLines, eEO)
        PutFormulaStepsDB(1, 2, stSteps, eEO)
    End Sub

    ''' <summary>
    ''' Builds one instruction line from its three stored parameter values.
    ''' </summary>
    Private Shared Function Inst(eInst As E_INSTRUCTIONS, p1 As UShort, p2 As UShort, p3 As UShort) As ST_Formula
        Return New ST_Formula With {.eInst = eInst, .intParam1 = p1, .intParam2 = p2, .intParam3 = p3}
    End Function

    ''' <summary>The stored lines of number 2 as "line:instruction,p1,p2,p3", one after another.</summary>
    Private Shared Function Lines(strTable As String) As String
        ' strTable is used both as the table name and as its number column (Formula.Formula or
        ' Process.Process). For the lines built above, the result starts '1:7,100,120,140
        ' 2:8,1,2,0'.
        Return Scalar("SELECT group_concat(x, ' ') FROM (SELECT Line || ':' || Instruction || ',' || Param1 || ',' || Param2 || ',' || Param3 AS x FROM " &
                      strTable & " WHERE GroupID = 1 AND " & strTable & " = 2 ORDER BY Line)").ToString
    End Function

    Private Shared Function Open(eEO As EnumEditOptions) As frmFormulaDisplay
        ' Site, group and number match what PutStored wrote. The title then reads 'Formula 2 -
        ' Whites' or 'Process 2 - Whites', depending on eEO.
        Dim frm As New frmFormulaDisplay With {.bytGroupID = 1, .bytSiteID = 1, .bytID = 2, .eEO = eEO}
        frm.Show()
        Return frm
    End Function

    Private Shared Function Rows(frm As frmFormulaDisplay) As String()
        Return frm.lstFormula.Items.Cast(Of String).ToArray
    End Function

    <Fact>
    Public Sub ManageFormulasOpensThePickedFormulaWithItsLines()
        Fresh()
        PutStored(EnumEditOptions.EO_Formulas)
        WELLANIX.My.MySettings.Default.SelectedSite = 1
        WELLANIX.My.MySettings.Default.SelectedGroup = 1
        Dim intListed As Integer
        ' Answers frmFormulaSelect: it counts the listed choices, then picks index 1, which opens
        ' number 2.
        Using New Modal(Sub(f)
                            intListed = DirectCast(f, frmFormulaSelect).lstSelect.Items.Count
                            DirectCast(f, frmFormulaSelect).lstSelect.SelectedIndex = 1
                            DirectCast(f, frmFormulaSelect).cmdSelect.PerformClick()
                        End Sub)
            WELLANIX.My.MyProject.Forms.frmMenu.mnuManageFormulas.PerformClick()
        End Using
        ' The list holds 128 entries, though only number 2 has stored rows.
        Assert.Equal(128, intListed)
        Dim frm = WELLANIX.My.MyProject.Forms.frmMenu.MdiChildren.OfType(Of frmFormulaDisplay).Single
        ' The menu hands the child the saved site and group, the picked number and the
        ' edit-formulas mode.
        Assert.Equal({1, 1, 2, EnumEditOptions.EO_Formulas}, {frm.bytSiteID, frm.bytGroupID, frm.bytID, frm.eEO})
        ' The menu form stays hidden behind its key check, and Mono loads no child of a hidden MDI
        ' parent, so the lines are checked on the same form opened on its own.
        frm.Dispose()
        frm = Open(EnumEditOptions.EO_Formulas)
        Assert.Equal("Formula 2 - Whites", frm.Text)
        Assert.Equal({">>>>> Wash (Step 1)", "1.      Fill Level & Temp. (10in,120F,140F)", "2.      Fill ZoneWaters (C, H, xxxx)",
                      "3.    Step Time (03:00)", ">>>>> Drain (Step 2)", "4.    *Invalid Step Waste Drain NA*", "5.    End Of Formula"}, Rows(frm))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ManageFormulasCancelledAfterAPrintedPickOpensNothing()
        Fresh()
        WELLANIX.My.MySettings.Default.SelectedSite = 1
        WELLANIX.My.MySettings.Default.SelectedGroup = 1
        ' The first window, the pick for Print Formula, chooses number 2. The second window, the
        ' pick for Manage Formulas, is cancelled.
        Using New Modal(Sub(f)
                            DirectCast(f, frmFormulaSelect).lstSelect.SelectedIndex = 1
                            DirectCast(f, frmFormulaSelect).cmdSelect.PerformClick()
                        End Sub, Modal.Click("Cancel"))
            WELLANIX.My.MyProject.Forms.frmMenu.mnuPrintFormula.PerformClick()
            WELLANIX.My.MyProject.Forms.frmMenu.mnuManageFormulas.PerformClick()
        End Using
        ' Only the report of the printed pick opened.
        Assert.Empty(WELLANIX.My.MyProject.Forms.frmMenu.MdiChildren.OfType(Of frmFormulaDisplay))
        ' Disposes the one report window the printed pick opened; Single also fails if that pick
        ' opened more than one.
        WELLANIX.My.MyProject.Forms.frmMenu.MdiChildren.OfType(Of frmFormulaRpt).Single().Dispose()
    End Sub

    ''' <summary>Chooses chemical 2 by quantity 5.0 and chemical 5 by ratio 2.5 in frmInputChemParam and presses OK.</summary>
    Private Shared Sub ChooseChemicals(f As Form)
        Dim frmChem = DirectCast(f, frmInputChemParam)
        frmChem.chkChem2.Checked = True
        frmChem.txtChemQty2.Text = "5.0"
        frmChem.chkChem5.Checked = True
        ' Index 1 of the type appears as parameter 1 = 1 in the saved line '10,1,5,25', where 2.5
        ' is stored as 25. Chemical 2 keeps type 0 and 5.0 is stored as 50.
        frmChem.cboChemInstType5.SelectedIndex = 1
        frmChem.txtChemQty5.Text = "2.5"
        frmChem.cmdOK.PerformClick()
    End Sub

    <Fact>
    Public Sub ChemicalsGoInBeforeTheSelectedLineAndSaveWritesTheFormulaTables()
        Fresh()
        PutStored(EnumEditOptions.EO_Formulas)
        Dim frm = Open(EnumEditOptions.EO_Formulas)
        Using m As New Modal(AddressOf ChooseChemicals)
            frm.lstFormula.SelectedIndex = 5            'line 4, the drain
            frm.cmdChem.PerformClick()
            frm.lstFormula.SelectedIndex = 1            'line 1, the level and temperature
            frm.cmdDelete.PerformClick()
            frm.cmdSave.PerformClick()
            frm.Close()
            ' Only the chemical dialog was seen, so neither Save nor Close raised a prompt.
            Assert.Equal(1, m.Seen.Count)
        End Using
        Assert.True(frm.IsDisposed)
        ' In order: zone waters, step time, chemical 2 by quantity (0,2,50), chemical 5 by ratio
        ' (1,5,25), the drain, then the end line.
        Assert.Equal("1:8,1,2,0 2:5,300,0,0 3:10,0,2,50 4:10,1,5,25 5:12,1,0,0 6:1,0,0,0", Lines("Formula"))
        Assert.Equal("Whites", Scalar("SELECT Name FROM FormulaHD WHERE GroupID = 1 AND Formula = 2"))
        ' Save also rewrites the header and the step names, which are unchanged.
        Assert.Equal("Wash Drain", Scalar("SELECT group_concat(Name, ' ') FROM (SELECT Name FROM FormulaSteps WHERE GroupID = 1 AND Formula = 2 ORDER BY Step)"))
    End Sub

    <Fact>
    Public Sub ProcessEditsAreSavedToTheProcessTables()
        Fresh()
        PutStored(EnumEditOptions.EO_Processes)
        Dim frm = Open(EnumEditOptions.EO_Processes)
        Assert.Equal("Process 2 - Whites", frm.Text)
        Using New Modal(AddressOf ChooseChemicals)
            frm.lstFormula.SelectedIndex = 6            'line 5, the end line
            frm.cmdChem.PerformClick()
            frm.lstFormula.SelectedIndex = 7            'line 6, the second chemical, just before the end line
            frm.cmdDelete.PerformClick()
            frm.cmdSave.PerformClick()
        End Using
        frm.Dispose()
        Assert.Equal("1:7,100,120,140 2:8,1,2,0 3:5,300,0,0 4:12,1,0,0 5:10,0,2,50 6:1,0,0,0", Lines("Process"))
        Assert.Equal(2L, Scalar("SELECT count(*) FROM ProcessSteps WHERE GroupID = 1 AND Process = 2"))
        Assert.Equal(0L, Scalar("SELECT count(*) FROM Formula"))
    End Sub

    <Fact>
    Public Sub DeleteOnTheEndLineChangesNothing()
        Fresh()
        PutStored(EnumEditOptions.EO_Formulas)
        Dim frm = Open(EnumEditOptions.EO_Formulas)
        Dim arrBefore = Rows(frm)
        frm.lstFormula.SelectedIndex = 6
        frm.cmdDelete.PerformClick()
        Assert.Equal(arrBefore, Rows(frm))
        ' Close opens no window, because the delete left nothing unsaved.
        Using m As New Modal()
            frm.Close()
            Assert.Empty(m.Seen)
        End Using
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub FillAndDrainEditTheirOwnLinesAndGoInBeforeAnyOther()
        Fresh()
        PutStored(EnumEditOptions.EO_Formulas)
        Dim frm = Open(EnumEditOptions.EO_Formulas)
        Using New Modal(Sub(f)
                            Dim frmFill = DirectCast(f, frmInputFillParam)
                            frmFill.txtUpperTemp.Text = "150"
                            ' This box sets the third parameter of the zone waters line to 1,
                            ' which is saved as '3:8,1,2,1'.
                            frmFill.chkAboveZoneCold.Checked = True
                            frmFill.cmdOK.PerformClick()
                        End Sub,
                        Sub(f)
                            Dim frmDrain = DirectCast(f, frmInputDrainParam)
                            frmDrain.cboType.SelectedIndex = 1
                            frmDrain.cboDrain.SelectedIndex = 1
                            ' The edited drain is saved as '11,2,50,30', with level 5.0 stored as
                            ' 50 and quantity 30 stored as 30.
                            frmDrain.txtTimedDrainLevel.Text = "5.0"
                            frmDrain.txtTimedDrainQty.Text = "30"
                            frmDrain.cmdOK.PerformClick()
                        End Sub,
                        Modal.Click("Ok"),
                        Modal.Click("Ok"))
            frm.lstFormula.SelectedIndex = 1            'line 1, level and temperature: edited with its zone waters
            frm.cmdFill.PerformClick()
            frm.lstFormula.SelectedIndex = 5            'line 4, a step drain: edited
            frm.cmdDrain.PerformClick()
            frm.lstFormula.SelectedIndex = 3            'line 3, a step time: a new fill goes in before it
            frm.cmdFill.PerformClick()
            frm.lstFormula.SelectedIndex = 1            'line 1 again: a new drain goes in before it
            frm.cmdDrain.PerformClick()
            frm.cmdSave.PerformClick()
        End Using
        frm.Dispose()
        Assert.Equal("1:11,0,0,0 2:7,100,120,150 3:8,1,2,1 4:7,0,0,0 5:8,0,0,0 6:5,300,0,0 7:11,2,50,30 8:1,0,0,0", Lines("Formula"))
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksYesNoOrCancel()
        Fresh()
        PutStored(EnumEditOptions.EO_Formulas)
        Dim frm = Open(EnumEditOptions.EO_Formulas)
        ' Only the upper temperature changes, the third parameter of line 1.
        Using New Modal(Sub(f)
                            DirectCast(f, frmInputFillParam).txtUpperTemp.Text = "150"
                            DirectCast(f, frmInputFillParam).cmdOK.PerformClick()
                        End Sub, Modal.Click("Cancel"), Modal.Click("Yes"))
            frm.lstFormula.SelectedIndex = 1
            frm.cmdFill.PerformClick()
            ' The first Close answers Cancel to the unsaved-changes prompt. The form stays open
            ' and nothing is written, so Param3 is still 140.
            frm.Close()
            Assert.False(frm.IsDisposed)
            Assert.Equal(140L, Scalar("SELECT Param3 FROM Formula WHERE GroupID = 1 AND Formula = 2 AND Line = 1"))
            ' The second Close answers Yes, which saves before the form closes.
            frm.Close()
        End Using
        Assert.True(frm.IsDisposed)
        Assert.Equal(150L, Scalar("SELECT Param3 FROM Formula WHERE GroupID = 1 AND Formula = 2 AND Line = 1"))

        frm = Open(EnumEditOptions.EO_Formulas)
        Using New Modal(Modal.Click("No"))
            frm.lstFormula.SelectedIndex = 1
            frm.cmdDelete.PerformClick()
            frm.Close()
        End Using
        Assert.True(frm.IsDisposed)
        ' These are the lines the earlier Yes saved, with the upper temperature at 150.
        Assert.Equal("1:7,100,120,150 2:8,1,2,0 3:5,300,0,0 4:12,1,0,0 5:1,0,0,0", Lines("Formula"))
    End Sub

End Class
