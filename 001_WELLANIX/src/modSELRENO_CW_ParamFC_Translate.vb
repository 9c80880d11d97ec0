' Reads formula-control parameters for one machine group from SQLite into an ST_ParamFC, writes
' formula or process header records back, and turns single formula instructions into the text
' lines shown when a formula is echoed back. GetParamFC_DB queries four tables through the shared
' connection cnSQLite and fills the scalar fields plus the chemical, fill and drain arrays.
' TranslateInst then reads that structure's chemical names and units and its drain Installed
' flags, so parameters must be loaded before instructions are translated. Each database routine
' reports progress on frmMenu's status strip and ends by calling MenuReady. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports TwinCAT.Ads
Imports TwinCAT.TypeSystem

Partial Module modSELRENO_CW

#Region "Specials for Form Control"

    ''' <summary>
    ''' Builds the parameter set for bytGroupID by filling fresh DataTables from ParamFC,
    ''' ParamFC_Chem, ParamFC_Fill and ParamFC_Drain, in that order. Anything with no matching row
    ''' keeps the default of a new ST_ParamFC, so a group with no rows comes back with default
    ''' values rather than an error.
    ''' </summary>
    Public Function GetParamFC_DB(bytGroupID As Byte) As ST_ParamFC
        GetParamFC_DB = New ST_ParamFC
        ' The arrays are sized 0 to their max constant. The loops below only fill IDs from 1
        ' upward, so slot 0 keeps its default and ID n lands at index n.
        ReDim GetParamFC_DB.ChemParam(conMaxChemicals)    'routine used to read Control Parameter Data Base and convert into structure(s)
        ReDim GetParamFC_DB.FillParam(conMaxFillParams)
        ReDim GetParamFC_DB.DrainParam(conMaxDrainParams)
        Dim strSQL As String
        Dim dtParam_FC As New DataTable 'define what table (object) is
        Dim daParamFC As New SQLiteDataAdapter  'define what table (obj) is used to write to DB
        frmMenu.status.Text = "Loading Formula Control Parameters from Database"
        frmMenu.Update()
        ' One row per group is expected, but the query itself does not limit the count.
        strSQL = "SELECT * From ParamFC WHERE(GroupID = " & bytGroupID & ")" 'just one record (but a set of values which is composed to several structures
        dtParam_FC.Clear()       'do this every time whn downloading from DB so no old info lingers around
        ' The adapter uses the shared connection cnSQLite. Fill opens and closes it if it is not
        ' already open.
        daParamFC.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)    'which Connection to use

        daParamFC.Fill(dtParam_FC)

        ' With no row for the group, every scalar field below keeps its default. With several
        ' rows, only the first is read.
        If dtParam_FC.Rows.Count > 0 Then     'defensive in case some days down the road we decide to put in something other than one record??
            'Group 1..
            With GetParamFC_DB
                .ChemMinWaterLevel = dtParam_FC.Rows(0).Item("ChemMinWaterLevel")
                .ExtractMaxWaterLevel = dtParam_FC.Rows(0).Item("ExtractMaxWaterLevel")
                .SteamMinWaterLevel = dtParam_FC.Rows(0).Item("SteamMinWaterLevel")
                .SteamPID_Param.Gain = dtParam_FC.Rows(0).Item("SteamPID_Gain")     'used during Normal Steams
                .SteamPID_Param.IntegrationTime = dtParam_FC.Rows(0).Item("SteamPID_IntegrationTime")
                .SteamPID_Param.DerivativeTime = dtParam_FC.Rows(0).Item("SteamPID_DerivativeTime")
                .SteamPID_Param.FilterTime = dtParam_FC.Rows(0).Item("SteamPID_FilterTime")
                .DrainPeriod = dtParam_FC.Rows(0).Item("DrainPeriod")
                .DrainDuty = dtParam_FC.Rows(0).Item("DrainDuty")
                .LevelLowerDeadband = dtParam_FC.Rows(0).Item("LevelLowerDeadband")
                .LevelUpperDeadband = dtParam_FC.Rows(0).Item("LevelUpperDeadband")
                .LowLevelMaint = dtParam_FC.Rows(0).Item("LowLevelMaint")
                .FillWatchDog = dtParam_FC.Rows(0).Item("FillWatchDog")
                .SteamWatchDog = dtParam_FC.Rows(0).Item("SteamWatchDog")
                .ChemWatchDog = dtParam_FC.Rows(0).Item("ChemWatchDog")
                .DrainWatchDog = dtParam_FC.Rows(0).Item("DrainWatchDog")
                .UnloadWatchDog = dtParam_FC.Rows(0).Item("UnloadWatchDog")
                .AutoAckWarning = dtParam_FC.Rows(0).Item("AutoAckWarning")
                .MaxMaintFills = dtParam_FC.Rows(0).Item("MaxMaintFills")   '# additional fill before alarm
                .MaxMaintSteams = dtParam_FC.Rows(0).Item("MaxMaintSteams")  '# of steams before clean tank alarm
                .LvlSatisfied = dtParam_FC.Rows(0).Item("LvlSatisfied")
                .LevelSamples = dtParam_FC.Rows(0).Item("LevelSamples")
                .MaxCleanWeight = dtParam_FC.Rows(0).Item("MaxCleanWeight")
                .SQLServerName = dtParam_FC.Rows(0).Item("SQLServerName")
                .SQLServerUserName = dtParam_FC.Rows(0).Item("SQLServerUserName")
                .SQLServerPassword = dtParam_FC.Rows(0).Item("SQLServerPassword")
                .SQLSeverdbName = dtParam_FC.Rows(0).Item("SQLSeverdbName")
                .MaxFillLevel = dtParam_FC.Rows(0).Item("MaxFillLevel")
                .BalAttemptLimit = dtParam_FC.Rows(0).Item("BalAttemptLimit")
                .ReverseDrains = dtParam_FC.Rows(0).Item("ReverseDrains")
                .SteamSatisfyHoldTimer = dtParam_FC.Rows(0).Item("SteamSatisfyHoldTimer")
                .HoldChemTimers = dtParam_FC.Rows(0).Item("HoldChemTimers")
                .AmountWeightPrompt = dtParam_FC.Rows(0).Item("AmountWeightPrompt")
                .LogOut = dtParam_FC.Rows(0).Item("LogOut")
                .TrenchLvlOk = dtParam_FC.Rows(0).Item("TrenchLvlOk")
                .IgnoreTrenchSwLvl = dtParam_FC.Rows(0).Item("IgnoreTrenchSwLvl")
                .ThirdWaterOverrideSec = dtParam_FC.Rows(0).Item("ThirdWaterOverrideSec")

                'group 2  specials for VOC streaming
                .VOC_PurgeSecs = dtParam_FC.Rows(0).Item("VOC_PurgeSecs")
                .VOC_SteamPID_Param.Gain = dtParam_FC.Rows(0).Item("VOC_SteamPID_Gain")     'implemented as Normal Steams PID when solvent purge is occurring
                .VOC_SteamPID_Param.IntegrationTime = dtParam_FC.Rows(0).Item("VOC_SteamPID_IntegrationTime")
                .VOC_SteamPID_Param.DerivativeTime = dtParam_FC.Rows(0).Item("VOC_SteamPID_DerivativeTime")
                .VOC_SteamPID_Param.FilterTime = dtParam_FC.Rows(0).Item("VOC_SteamPID_FilterTime")
                .VOC_CondenserPSI_Threshold = dtParam_FC.Rows(0).Item("VOC_CondenserPSI_Threshold")

            End With
        End If
        ' This only empties the local table. The values have already been copied into the returned
        ' structure.
        dtParam_FC.Clear()


        'Chemical Core Parameters-------------------------------------------------------------------------------------
        Dim dtChemPar As DataTable = New DataTable
        Dim DaParamChem As New SQLiteDataAdapter
        Dim rowParamChem As DataRow
        Dim bytChemID As Byte

        strSQL = "SELECT * From ParamFC_Chem WHERE(GroupID = " & bytGroupID & ")"
        DaParamChem.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        dtChemPar.Clear()
        DaParamChem.Fill(dtChemPar)
        frmMenu.status.Text = "Loading Chemical Parameters from Database"
        frmMenu.Update()

        For Each rowParamChem In dtChemPar.Rows
            ' IDs outside 1..conMaxChemicals are skipped, so they never index past the array. If
            ' two rows share a ChemID, the later row in result order overwrites the earlier one.
            ' Both comparisons are always evaluated, because And does not short-circuit.
            If rowParamChem.Item("ChemID") > 0 And rowParamChem.Item("ChemID") <= conMaxChemicals Then
                bytChemID = rowParamChem.Item("ChemID")
                GetParamFC_DB.ChemParam(bytChemID).Installed = rowParamChem.Item("Installed")
                GetParamFC_DB.ChemParam(bytChemID).Name = rowParamChem.Item("Name")
                GetParamFC_DB.ChemParam(bytChemID).UnitsPerSec = rowParamChem.Item("UnitsPerSec")
                GetParamFC_DB.ChemParam(bytChemID).Units = rowParamChem.Item("Units")
                GetParamFC_DB.ChemParam(bytChemID).DisableSteam = rowParamChem.Item("DisableSteam")
            End If
        Next
        dtChemPar.Clear()


        'Fill Core Parameters--------------------------------------------------------------------------------
        Dim drFillPar As DataRow
        Dim dtFillPar As DataTable = New DataTable
        Dim daParamFill As New SQLiteDataAdapter
        Dim bytFillID As Byte

        strSQL = "SELECT * From ParamFC_Fill WHERE(GroupID = " & bytGroupID & ")"
        daParamFill.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        dtFillPar.Clear()
        daParamFill.Fill(dtFillPar)
        frmMenu.status.Text = "Loading Fill Parameters from Database"
        frmMenu.Update()

        For Each drFillPar In dtFillPar.Rows     '28mar18  change to frill dr from old chem rowParamChem)
            ' Same filtering as the chemical loop: FillID must be 1..conMaxFillParams, and for a
            ' duplicate FillID the last row read wins.
            If drFillPar.Item("FillID") > 0 And drFillPar.Item("FillID") <= conMaxFillParams Then
                bytFillID = drFillPar.Item("FillID")   '28mar18   change to frill dr

                GetParamFC_DB.FillParam(bytFillID).Installed = drFillPar.Item("Installed")
                GetParamFC_DB.FillParam(bytFillID).MeterInstalled = drFillPar.Item("MeterInstalled")
                GetParamFC_DB.FillParam(bytFillID).K_Factor = drFillPar.Item("K_Factor")
            End If
        Next
        dtFillPar.Clear()


        'Drain Core Parameters------------------------------------------------------------------
        Dim drDrainPar As DataRow
        Dim dtDrainPar As DataTable = New DataTable
        Dim daParamDrain As New SQLiteDataAdapter

        strSQL = "SELECT * From ParamFC_Drain WHERE(GroupID = " & bytGroupID & ")"
        daParamDrain.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        dtDrainPar.Clear()
        daParamDrain.Fill(dtDrainPar)
        frmMenu.status.Text = "Loading Drain Parameters from Database"
        frmMenu.Update()

        For Each drDrainPar In dtDrainPar.Rows
            ' Only the Installed flag is taken per drain. TranslateInst consults DrainParam(1) and
            ' DrainParam(2) to decide whether timed and step drain instructions are shown as
            ' valid.
            If drDrainPar.Item("DrainID") > 0 And drDrainPar.Item("DrainID") <= conMaxDrainParams Then
                Dim bytDrain As Byte = drDrainPar.Item("DrainID")
                GetParamFC_DB.DrainParam(bytDrain).Installed = drDrainPar.Item("Installed")
            End If
        Next
        dtDrainPar.Clear()

        ' Called once, after all four tables have been read.
        MenuReady()
    End Function

    ''' <summary>
    ''' Rewrites the whole header set for one group. Every existing row in FormulaHD or ProcessHD
    ''' for bytGroupID is deleted, then one row per slot 1..conMaxFormulas is inserted, including
    ''' slots with no name. arrStFormulaHD must have at least conMaxFormulas+1 elements; otherwise
    ''' indexing throws partway through, after the old rows are already gone. The array is only
    ''' read, despite being passed ByRef.
    ''' </summary>
    Public Sub PutFormulaProcHDsDB(bytGroupID As Byte, ByRef arrStFormulaHD() As ST_FormulaHD, eEO As EnumEditOptions)
        Dim strSQL As String
        Dim DASQLite As New SQLiteDataAdapter   ' not clear if dataAdapter/commandBuilder works with Sqlite - remove??
        Dim dt As New DataTable
        Dim da As New SQLiteDataAdapter  '
        Dim drNew As DataRow
        Dim cbDA As SQLiteCommandBuilder = New SQLiteCommandBuilder(da)
        Dim strTable As String
        Dim bytIndex As Byte

        ' Any edit option other than EO_Formulas selects the Process tables. The same word is both
        ' the table prefix and the index column name, e.g. EO_Formulas gives table FormulaHD and
        ' column Formula.
        strTable = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")
        frmMenu.status.Text = "Saving " & strTable & " Header to Database"
        frmMenu.Update()

        ' Deleting first means the inserts below never meet old rows for the group, and no stale
        ' slot survives the save.
        strSQL = "DELETE FROM " & strTable & "HD WHERE (GroupID = " & bytGroupID & ")"   ' first delete all members in table for this group
        DASQLite.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        ExecuteSQL(DASQLite)

        ' After the delete this select returns no rows. It runs so that dt gets the table's column
        ' layout and the command builder can derive the insert statement from the same select.
        strSQL = "SELECT * FROM " & strTable & "HD WHERE (GroupID = " & bytGroupID & ")"
        da.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        dt.Clear()               'make sure dt is cleared first because you know it's nec to do this because of some data strucutre
        da.Fill(dt)
        da.InsertCommand = cbDA.GetInsertCommand()   '' we have to make this funtionality by using the command builder
        da.UpdateCommand = cbDA.GetUpdateCommand()
        frmMenu.progressBarStrip.Minimum = 0
        frmMenu.progressBarStrip.Maximum = conMaxFormulas
        frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum

        ' The progress bar runs from 1 to conMaxFormulas in step with the slot index, and
        ' frmMenu.Update repaints it on each pass.
        For bytIndex = 1 To conMaxFormulas
            frmMenu.progressBarStrip.Value = bytIndex
            frmMenu.Update()
            drNew = dt.NewRow()
            drNew.Item("GroupID") = bytGroupID
            drNew.Item(strTable) = bytIndex
            ' A Nothing or empty name is stored as an empty string, so the Name column gets a
            ' value for every slot.
            If Not arrStFormulaHD(bytIndex).strName Is Nothing AndAlso Len(arrStFormulaHD(bytIndex).strName) > 0 Then
                drNew.Item("Name") = arrStFormulaHD(bytIndex).strName
            Else
                drNew.Item("Name") = ""
            End If
            drNew.Item("MaxCleanWeight") = arrStFormulaHD(bytIndex).MaxCleanWeight

            drNew.Item("DryerFormula") = arrStFormulaHD(bytIndex).FinishingData.DryerFormula
            drNew.Item("Notes") = arrStFormulaHD(bytIndex).Notes
            drNew.Item("TimeStamp") = arrStFormulaHD(bytIndex).TimeStamp
            drNew.Item("WetOutRatio") = arrStFormulaHD(bytIndex).WetOutRatio
            drNew.Item("SoilFactor") = arrStFormulaHD(bytIndex).SoilFactor
            drNew.Item("ExtractedWaterRetention") = arrStFormulaHD(bytIndex).ExtractedWaterRetention
            dt.Rows.Add(drNew)
        Next
        ' One Update call sends all rows. Because each row was newly added to dt, the adapter
        ' issues an insert per row and no update or delete.
        da.Update(dt)
        MenuReady()
    End Sub

    ''' <summary>
    ''' Produces the display text for one formula step from its instruction code and up to three
    ''' integer parameters. stParamFC supplies chemical names, units and drain Installed flags.
    ''' MaxWeight scales per-CWT chemical amounts, bMetric switches units, and eMachineType enables
    ''' machine-specific movements and steps. An unrecognised code or parameter yields text marked
    ''' with asterisks instead of raising an error; the ByRef parameters are only read.
    ''' </summary>
    Public Function TranslateInst(bytGroupID As Byte, stFormula As ST_Formula, bMetric As Boolean,
                                  ByRef stParamFC As ST_ParamFC, ByRef MaxWeight As UShort,
                                  eMachineType As E_MACHINE_TYPES) As String
        'part of Formula echo back process
        Dim strTranslated As String
        Dim sngNumber As Decimal
        Dim arrFormName() As ST_FormulaName
        Dim eCylMvmnt As E_CYL_MVMNT_TYPES

        ' Process names are loaded from the database on every call, even for instructions that
        ' never reference an action, so translating a whole formula repeats this read once per
        ' step.
        arrFormName = GetFormulaNamesDB(bytGroupID, EnumEditOptions.EO_Processes)

        Select Case stFormula.eInst
            Case E_INSTRUCTIONS.INST_EOF
                strTranslated = "End Of Formula"
            Case E_INSTRUCTIONS.INST_BLANK
                strTranslated = ""

            Case E_INSTRUCTIONS.INST_CYL_MVMNT
                ' intParam1 holds the movement type. For the custom-RPM variants, intParam2 holds
                ' the RPM value shown in brackets, e.g. 45 reads "(45 RPMs)".
                eCylMvmnt = stFormula.intParam1
                Select Case eCylMvmnt
                    Case E_CYL_MVMNT_TYPES.CMT_WASH_DEF
                        strTranslated = "  Wash Default RPMs"
                    Case E_CYL_MVMNT_TYPES.CMT_WASH_RPM
                        strTranslated = "  Wash Custom RPMs (" & stFormula.intParam2 & " RPMs)"

                    Case E_CYL_MVMNT_TYPES.CMT_SPIN_DRAIN_DEF
                        strTranslated = "  Spin Drain Default RPMs"
                    Case E_CYL_MVMNT_TYPES.CMT_SPIN_DRAIN_RPM
                        strTranslated = "  Spin Drain Custom RPMs (" & stFormula.intParam2 & " RPMs)"

                    Case E_CYL_MVMNT_TYPES.CMT_EXTRACT_LOW
                        strTranslated = "  Extract Low RPMs"
                    Case E_CYL_MVMNT_TYPES.CMT_EXTRACT_MED
                        strTranslated = "  Extract Medium RPMs"
                    Case E_CYL_MVMNT_TYPES.CMT_EXTRACT_HIGH
                        strTranslated = "  Extract High RPMs"
                    Case E_CYL_MVMNT_TYPES.CMT_EXTRACT_RPM
                        strTranslated = "  Extract Custom RPMs (" & stFormula.intParam2 & " RPMs)"

                    Case E_CYL_MVMNT_TYPES.CMT_SHAKEOUT_DEF
                        strTranslated = "  Shake-Out Default RPMs"
                    Case E_CYL_MVMNT_TYPES.CMT_SHAKEOUT_RPM
                        strTranslated = "  Shake-Out Custom RPMs (" & stFormula.intParam2 & " RPMs)"
                    ' Auto-unload movements are recognised only on an open-pocket machine. On any
                    ' other machine type they fall through to the undefined text.
                    Case Else
                        Select Case eMachineType
                            Case E_MACHINE_TYPES.MT_OpenPocket
                                Select Case eCylMvmnt
                                    Case E_CYL_MVMNT_TYPES.CMT_AUTO_UNLOAD_DEF
                                        strTranslated = "  Auto Unload Default RPMs"
                                    Case E_CYL_MVMNT_TYPES.CMT_AUTO_UNLOAD_RPM
                                        strTranslated = "  Auto Unload Custom RPMs (" & stFormula.intParam2 & " RPMs)"
                                    Case Else
                                        strTranslated = "**Un-defined Cyl Mvmnt Inst**"
                                End Select
                            Case Else
                                strTranslated = "**Un-defined Cyl Mvmnt Inst**"
                        End Select
                End Select

            Case E_INSTRUCTIONS.INST_STEP_TIME
                ' intParam1 is a time value, rendered in the time input format by
                ' Format_For_Display.
                strTranslated = "Step Time (" & Format_For_Display(stFormula.intParam1, E_InputTypes.IT_Time) & ")"


            Case E_INSTRUCTIONS.INST_FILL_VOL   'fill volume feature not implemented yet
                strTranslated = "Future Fill Vol"

            Case E_INSTRUCTIONS.INST_LEVEL_TEMP
                strTranslated = "  Fill Level & Temp. ("   'format the argument so that cm, F are handled.
                ' intParam1 is the level in tenths of an inch; intParam2 and intParam3 are
                ' Fahrenheit temperatures. In metric, 150 gives 150*2.54/10 = 38.1cm, and 140F
                ' gives (1400-320)*0.556/10 = 60.048C. The multiply and divide by 10 cancel,
                ' leaving (F-32)*0.556. In imperial, 150 shows as 15in and temperatures pass
                ' through unchanged.
                If bMetric Then
                    strTranslated &= stFormula.intParam1 * 2.54 / 10 & "cm," & (stFormula.intParam2 * 10 - 320) * 0.556 / 10 & "C," & (stFormula.intParam3 * 10 - 320) * 0.556 / 10 & "C)"
                Else
                    strTranslated &= stFormula.intParam1 / 10 & "in," & stFormula.intParam2 & "F," & stFormula.intParam3 & "F)"
                End If

            Case E_INSTRUCTIONS.INST_ZONE_WATERS
                ' Each of the three parameters is an E_WATERS value rendered as its short code,
                ' e.g. three WATERS_00HC selections read "(CH, CH, CH)".
                strTranslated = "  Fill ZoneWaters (" & F_TRANSLATE_E_WATERS(stFormula.intParam1) & ", " & F_TRANSLATE_E_WATERS(stFormula.intParam2) & ", " & F_TRANSLATE_E_WATERS(stFormula.intParam3) & ")"

            Case E_INSTRUCTIONS.INST_STEAM
                strTranslated = "  Steam ("
                ' Any positive intParam1 marks the steam step as satisfy-type and adds "Satisfy".
                ' The two temperatures convert exactly as in the level step.
                If stFormula.intParam1 > 0 Then
                    strTranslated &= "Satisfy "
                End If
                If bMetric Then
                    strTranslated &= (stFormula.intParam2 * 10 - 320) * 0.556 / 10 & "C," & (stFormula.intParam3 * 10 - 320) * 0.556 / 10 & "C)"
                Else
                    strTranslated &= stFormula.intParam2 & "F," & stFormula.intParam3 & "F)"
                End If

            Case E_INSTRUCTIONS.INST_CHEM
                ' intParam2 is the chemical ID and must be 1..conMaxChemicals. intParam1 picks the
                ' dispense mode, and intParam3 is an amount in tenths.
                If stFormula.intParam2 > 0 And stFormula.intParam2 <= conMaxChemicals Then
                    strTranslated = "  Add "
                    Select Case stFormula.intParam1
                        Case 0 'dispense by Time
                            'This is the new way going forward
                            strTranslated &= stParamFC.ChemParam(stFormula.intParam2).Name & " (" & CType(stFormula.intParam3 / 10, Decimal)

                        Case 1 'supply-rate dispense
                            ' By supply rate, intParam3/10 is the amount per hundredweight and
                            ' MaxWeight/100 the number of hundredweights. So intParam3 25 with
                            ' MaxWeight 400 shows 2.5 per CWT and a total of 2.5*4 = 10, each
                            ' followed by the chemical's Units.
                            sngNumber = CType(stFormula.intParam3 / 10, Decimal)
                            strTranslated &= sngNumber & stParamFC.ChemParam(stFormula.intParam2).Units & "/CWT of " & stParamFC.ChemParam(stFormula.intParam2).Name & " (" & CStr(stFormula.intParam3 / 10 * (MaxWeight / 100))
                        Case Else
                            strTranslated = "  *Invalid Supply Dispense Option*"
                    End Select
                Else
                    strTranslated = "  *Invalid Chemical ID*"
                End If
                ' The units and the closing bracket are appended after the mode text, completing
                ' the "(amount units)" part that both dispense modes leave open.
                If stFormula.intParam2 <= conMaxChemicals Then
                    strTranslated &= stParamFC.ChemParam(stFormula.intParam2).Units
                End If
                strTranslated &= ")"

            Case E_INSTRUCTIONS.INST_TIMED_DRAIN
                ' intParam1 selects drain 1 (waste) or drain 2 (second drain). If that drain is
                ' not marked Installed, or the number is anything else, the function returns at
                ' once so no level and time are appended.
                Select Case stFormula.intParam1
                    Case 1
                        If stParamFC.DrainParam(1).Installed Then
                            strTranslated = "  Timed Waste Drain ("
                        Else
                            strTranslated = "  Invalid Timed Waste Drain NA*"
                            Return strTranslated
                        End If
                    Case 2
                        If stParamFC.DrainParam(2).Installed Then
                            strTranslated = "  Timed 2nd Drain ("
                        Else
                            strTranslated = "*Invalid Timed 2nd Drain NA*"
                            Return strTranslated
                        End If
                    Case Else
                        strTranslated = "*Invalid Timed Drain Inst*"
                        Return strTranslated
                End Select
                ' intParam2 is the drain level in tenths of an inch and intParam3 is in seconds.
                ' Values 50 and 30 give "(5in, 30s)" in imperial or "(12.7cm, 30s)" in metric.
                If bMetric Then
                    strTranslated &= stFormula.intParam2 * 2.54 / 10 & "cm, "
                Else
                    strTranslated &= stFormula.intParam2 / 10 & "in, "
                End If
                strTranslated &= stFormula.intParam3 & "s)"

            Case E_INSTRUCTIONS.INST_STEP_DRAIN
                ' Uses the same drain selection and Installed check as the timed drain, but shows
                ' no parameters.
                Select Case stFormula.intParam1
                    Case 1
                        If stParamFC.DrainParam(1).Installed Then
                            strTranslated = "  Step Waste Drain"
                        Else
                            strTranslated = "*Invalid Step Waste Drain NA*"
                        End If
                    Case 2
                        If stParamFC.DrainParam(2).Installed Then
                            strTranslated = "  Step 2nd Drain"
                        Else
                            strTranslated = "*Invalid Step 2nd Drain NA*"
                        End If
                    Case Else
                        strTranslated = "*Invalid Step Drain Inst*"
                End Select

            Case E_INSTRUCTIONS.INST_G_FORCE_EXIT
                ' intParam1 is shown as the G-force figure, and intParam2 as a time through
                ' Format_For_Display.
                strTranslated = "  G-Force Exit Early ("

                strTranslated &= stFormula.intParam1 & " Gs, "
                strTranslated &= Format_For_Display(stFormula.intParam2, E_InputTypes.IT_Time) & ")"

            Case E_INSTRUCTIONS.INST_OPERATOR_SIG
                strTranslated = "  Operator Signal"

            Case E_INSTRUCTIONS.INST_REF_ACTION
                strTranslated = "*Action "
                '<<<22feb18   make it a simple name, add "action" when referencing it <<<<<<<<<<<<<<<
                'getting rid of cup symbols...makes it easier to read???
                If stFormula.intParam1 <= conMaxFormulas Then
                    strTranslated &= arrFormName(stFormula.intParam1).strName
                Else
                    strTranslated &= "Invalid"
                End If

            ' Instruction codes not handled above are recognised only on a VOC machine. On any
            ' other machine type they read as undefined.
            Case Else    'below depend on current machine type!
                Select Case eMachineType
                    Case E_MACHINE_TYPES.MT_VOC
                        Select Case stFormula.eInst
                            Case E_INSTRUCTIONS.INST_VOC_STRIP
                                ' intParam1 is the strip time and intParam2 a Fahrenheit
                                ' temperature, converted in metric the same way as in the other
                                ' temperature steps.
                                strTranslated = "VOC Strip Step (" & Format_For_Display(stFormula.intParam1, E_InputTypes.IT_Time) & ", "

                                If bMetric Then
                                    strTranslated &= (stFormula.intParam2 * 10 - 320) * 0.556 / 10 & "C)"
                                Else
                                    strTranslated &= stFormula.intParam2 & "F)"
                                End If

                            Case E_INSTRUCTIONS.INST_VOC_NO_SOLVENT_EXIT
                                strTranslated = "  No Solvent Exit Early"

                            Case Else
                                strTranslated = "**Un-defined Inst**"

                        End Select

                    Case Else
                        strTranslated = "**Un-defined Inst**"

                End Select
        End Select

        Return strTranslated
    End Function

    ''' <summary>
    ''' Maps each listed E_WATERS combination to the short code shown in zone-water steps. Any value
    ''' without a case yields "xxxx", so an unexpected parameter stays visible in the echoed text
    ''' instead of raising an error.
    ''' </summary>
    Public Function F_TRANSLATE_E_WATERS(eWaters As E_WATERS) As String
        Dim strReturnString As String

        Select Case eWaters
            Case E_WATERS.WATERS_000C
                strReturnString = "C"
            Case E_WATERS.WATERS_00H0
                strReturnString = "H"
            Case E_WATERS.WATERS_00HC
                strReturnString = "CH"

            Case E_WATERS.WATERS_0300
                strReturnString = "3"
            Case E_WATERS.WATERS_030C
                strReturnString = "C3"
            Case E_WATERS.WATERS_03H0
                strReturnString = "H3"
            Case E_WATERS.WATERS_03HC
                strReturnString = "CH3"

            Case E_WATERS.WATERS_4000
                strReturnString = "4"
            Case E_WATERS.WATERS_400C
                strReturnString = "4C"
            Case E_WATERS.WATERS_40H0
                strReturnString = "4H"
            Case E_WATERS.WATERS_40HC
                strReturnString = "4HC"

            Case E_WATERS.WATERS_4300
                strReturnString = "43"
            Case E_WATERS.WATERS_430C
                strReturnString = "43C"
            Case E_WATERS.WATERS_43H0
                strReturnString = "43H"
            Case E_WATERS.WATERS_43HC
                strReturnString = "43HC"

            Case Else
                strReturnString = "xxxx"

        End Select
        Return strReturnString
    End Function

#End Region

End Module
