' Lets an operator view and edit the formula control parameters of one machine group, found from
' the public site ID, and saves them to the database on OK. Load looks up the group and its header
' and reads the parameters into the ParamFC field. It hides or forces off options that the
' header's machine type does not support, then fills the controls. Each text box's Validating
' handler parses its text into ParamFC when the text passes its check, then always writes the
' stored value back, so rejected input reverts without a message. Check boxes are read only when
' OK is clicked; OK then runs four database writes and closes, while Cancel closes without
' writing.
Option Strict On

Imports WELLANIX.modSELRENO_CW
Imports WELLANIX.modFormat

Public Class frmParam

    ''' <summary>
    ''' Site the group is looked up from. Load reads it and nothing in this class assigns it, so the
    ''' caller has to set it before the form loads.
    ''' </summary>
    Public bytSiteID As Byte
    ''' <summary>
    ''' Group found from bytSiteID in Load. It keys the parameter read and all four database writes
    ''' in CmdOK_Click, so every write goes to the group that was read.
    ''' </summary>
    Dim bytGroupID As Byte
    ''' <summary>
    ''' Working copy of the parameters, shared by every handler. Load fills it, the Validating
    ''' handlers edit it one field at a time and CmdOK_Click writes it out. Between those steps its
    ''' fields hold the last accepted value behind each box, which need not match text still being
    ''' typed.
    ''' </summary>
    Dim ParamFC As ST_ParamFC
    ''' <summary>
    ''' Group header whose MachineType decides which options are shown and which are forced off. It
    ''' is read in Load and checked again in CmdOK_Click, so both places must apply the same rules.
    ''' </summary>
    Dim stGroupHD As modSELRENO.ST_GroupHD

    ''' <summary>
    ''' Looks up the group, reads its parameters and fills the controls. The group lookup and the
    ''' header read must both succeed, or the form closes before any control is filled and before
    ''' ParamFC is read.
    ''' </summary>
    Private Sub FrmParam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Never assigned, so it reaches GetGroupID as the Boolean default, False.
        Dim bSilent As Boolean
        Dim strTitle As String = ""
        Dim bolFound As Boolean
        Dim uiChemLoop As UInt16

        bolFound = modSELRENO.GetGroupID(bytSiteID, bytGroupID, strTitle, bSilent)
        ' And does not short-circuit, so GetGroupHD is still called when GetGroupID reports no
        ' group. bolFound stays True only when both calls return True.
        bolFound = bolFound And modSELRENO.GetGroupHD(bytGroupID, stGroupHD, False)
        If bolFound = False Then
            'no data to edit
            Close()
            ' Close does not end this handler, so Exit Sub is needed. Without it the lines below
            ' would read and display parameters for a group that was not found.
            Exit Sub
        End If

        ' Every value shown from here on comes from this read. Edits that are never followed by OK
        ' stay in ParamFC only and are lost when the form closes.
        ParamFC = GetParamFC_DB(bytGroupID)
        'clearing chem name and unist for defaualt values.
        uiChemLoop = 0
        ' Only chemicals 1 to 8 have controls on this form. Slot 0 and slots 9 and up are blanked
        ' here, so the chemical save in CmdOK_Click stores empty names and units for every slot
        ' the form does not show.
        ParamFC.ChemParam(uiChemLoop).Name = ""
        ParamFC.ChemParam(uiChemLoop).Units = ""
        ' The loop runs from 9 up to conMaxChemicals inclusive. If that constant were below 9, it
        ' would not run at all and only slot 0 would be blanked.
        For uiChemLoop = 9 To conMaxChemicals
            ParamFC.ChemParam(uiChemLoop).Name = ""
            ParamFC.ChemParam(uiChemLoop).Units = ""
        Next
        ' Plain numeric fields are shown with CStr, which is the same text form their Validating
        ' handlers write back after parsing.
        tbChemMinWaterLvl.Text = CStr(ParamFC.ChemMinWaterLevel)
        tbExtractMaxWaterLvl.Text = CStr(ParamFC.ExtractMaxWaterLevel)
        tbSteamMinWaterLvl.Text = CStr(ParamFC.SteamMinWaterLevel)
        tbSteamGain.Text = CStr(ParamFC.SteamPID_Param.Gain)
        tbSteamIntegral.Text = CStr(ParamFC.SteamPID_Param.IntegrationTime)
        tbSteamDerivative.Text = CStr(ParamFC.SteamPID_Param.DerivativeTime)
        cbWasteDrain.Checked = ParamFC.DrainParam(1).Installed
        cbDrain2.Checked = ParamFC.DrainParam(2).Installed
        tbLowLevelDB.Text = CStr(ParamFC.LevelLowerDeadband)
        tbUpperLvlDeadband.Text = CStr(ParamFC.LevelUpperDeadband)
        ' Timer fields are shown through Format_For_Display with IT_ms_as_whole_sec. Their
        ' Validating handlers convert back with Format_For_Storage and the same input type, so
        ' display and storage go through one matching pair of helpers.
        tbLowLvlMaint.Text = Format_For_Display(CType(ParamFC.LowLevelMaint, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbFillWD.Text = Format_For_Display(CType(ParamFC.FillWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbSteamWD.Text = Format_For_Display(CType(ParamFC.SteamWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        cbTW_Installed.Checked = ParamFC.FillParam(1).Installed
        cbHW_Installed.Checked = ParamFC.FillParam(2).Installed
        cb3W_Installed.Checked = ParamFC.FillParam(3).Installed
        ' The fourth fill exists only on a side loader. For any other type the box is hidden and
        ' the flag is forced off in ParamFC, and CmdOK_Click forces it off again, so a stored True
        ' is cleared by the next save.
        If stGroupHD.MachineType = E_MACHINE_TYPES.MT_SideLoader Then
            cb4W_Installed.Visible = True
            cb4W_Installed.Checked = ParamFC.FillParam(4).Installed
        Else
            cb4W_Installed.Visible = False
            ParamFC.FillParam(4).Installed = False
        End If
        tbChemWD.Text = Format_For_Display(CType(ParamFC.ChemWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbDrainWD.Text = Format_For_Display(CType(ParamFC.DrainWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbUnloadWD.Text = Format_For_Display(CType(ParamFC.UnloadWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbMaxMaintFills.Text = CStr(ParamFC.MaxMaintFills)
        tbMaxMaintSteams.Text = CStr(ParamFC.MaxMaintSteams)
        tbLevelSatisified.Text = Format_For_Display(CType(ParamFC.LvlSatisfied, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbLevelSamples.Text = CStr(ParamFC.LevelSamples)
        tbMaxCleanWeight.Text = CStr(ParamFC.MaxCleanWeight)
        tbMaxFillLevel.Text = CStr(ParamFC.MaxFillLevel)
        tbMaxOOB_Retries.Text = CStr(ParamFC.BalAttemptLimit)
        ' Reverse drains apply only to side loader and open pocket machines. Other types hide the
        ' box and clear the flag, and CmdOK_Click applies the same rule on save.
        If stGroupHD.MachineType = E_MACHINE_TYPES.MT_SideLoader Or _
            stGroupHD.MachineType = E_MACHINE_TYPES.MT_OpenPocket Then
            cbReverseDrains.Visible = True
            cbReverseDrains.Checked = ParamFC.ReverseDrains
        Else
            cbReverseDrains.Visible = False
            ParamFC.ReverseDrains = False
        End If
        cbSteamSatisfyHoldTimer.Checked = ParamFC.SteamSatisfyHoldTimer
        cbHoldChemAccum.Checked = ParamFC.HoldChemTimers
        cbWeightPrompt.Checked = ParamFC.AmountWeightPrompt
        tbDrainPeriod.Text = CStr(ParamFC.DrainPeriod)
        tbDrainDuty.Text = CStr(ParamFC.DrainDuty)
        tbAutoLogOut.Text = Format_For_Display(CType(ParamFC.LogOut, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        ' Chemicals 1 to 8 each have an installed box, a name, a rate in units per second, a units
        ' text and a disable-steam box. The eight blocks below differ only in array index and
        ' control suffix, and the suffix must match the index.
        cbChem1.Checked = ParamFC.ChemParam(1).Installed
        tbChemName1.Text = ParamFC.ChemParam(1).Name
        tbChemUnitsPerS1.Text = CStr(ParamFC.ChemParam(1).UnitsPerSec)
        tbChemUnit1.Text = ParamFC.ChemParam(1).Units
        cbChemDisalbleSteam1.Checked = ParamFC.ChemParam(1).DisableSteam

        cbChem2.Checked = ParamFC.ChemParam(2).Installed
        tbChemName2.Text = ParamFC.ChemParam(2).Name
        tbChemUnitsPerS2.Text = CStr(ParamFC.ChemParam(2).UnitsPerSec)
        tbChemUnit2.Text = ParamFC.ChemParam(2).Units
        cbChemDisalbleSteam2.Checked = ParamFC.ChemParam(2).DisableSteam

        cbChem3.Checked = ParamFC.ChemParam(3).Installed
        tbChemName3.Text = ParamFC.ChemParam(3).Name
        tbChemUnitsPerS3.Text = CStr(ParamFC.ChemParam(3).UnitsPerSec)
        tbChemUnit3.Text = ParamFC.ChemParam(3).Units
        cbChemDisalbleSteam3.Checked = ParamFC.ChemParam(3).DisableSteam

        cbChem4.Checked = ParamFC.ChemParam(4).Installed
        tbChemName4.Text = ParamFC.ChemParam(4).Name
        tbChemUnitsPerS4.Text = CStr(ParamFC.ChemParam(4).UnitsPerSec)
        tbChemUnit4.Text = ParamFC.ChemParam(4).Units
        cbChemDisalbleSteam4.Checked = ParamFC.ChemParam(4).DisableSteam

        cbChem5.Checked = ParamFC.ChemParam(5).Installed
        tbChemName5.Text = ParamFC.ChemParam(5).Name
        tbChemUnitsPerS5.Text = CStr(ParamFC.ChemParam(5).UnitsPerSec)
        tbChemUnit5.Text = ParamFC.ChemParam(5).Units
        cbChemDisalbleSteam5.Checked = ParamFC.ChemParam(5).DisableSteam

        cbChem6.Checked = ParamFC.ChemParam(6).Installed
        tbChemName6.Text = ParamFC.ChemParam(6).Name
        tbChemUnitsPerS6.Text = CStr(ParamFC.ChemParam(6).UnitsPerSec)
        tbChemUnit6.Text = ParamFC.ChemParam(6).Units
        cbChemDisalbleSteam6.Checked = ParamFC.ChemParam(6).DisableSteam

        cbChem7.Checked = ParamFC.ChemParam(7).Installed
        tbChemName7.Text = ParamFC.ChemParam(7).Name
        tbChemUnitsPerS7.Text = CStr(ParamFC.ChemParam(7).UnitsPerSec)
        tbChemUnit7.Text = ParamFC.ChemParam(7).Units
        cbChemDisalbleSteam7.Checked = ParamFC.ChemParam(7).DisableSteam

        cbChem8.Checked = ParamFC.ChemParam(8).Installed
        tbChemName8.Text = ParamFC.ChemParam(8).Name
        tbChemUnitsPerS8.Text = CStr(ParamFC.ChemParam(8).UnitsPerSec)
        tbChemUnit8.Text = ParamFC.ChemParam(8).Units
        cbChemDisalbleSteam8.Checked = ParamFC.ChemParam(8).DisableSteam

        ' Database connection settings are shown as stored strings. Setting the password box here
        ' raises its TextChanged handler, which copies the same value back into ParamFC.
        tbDB_Host.Text = ParamFC.SQLServerName
        tbDB_User.Text = ParamFC.SQLServerUserName
        tbDB_Password.Text = ParamFC.SQLServerPassword
        tbDB_Name.Text = ParamFC.SQLSeverdbName
        ' Shown through Format_For_Display like the other timers, but tbTrenchLvlOk_Validating
        ' converts with its own factor of 1000 instead of the shared helpers.
        tbTrenchLvlOk.Text = Format_For_Display(CType(ParamFC.TrenchLvlOk, UInt32), E_InputTypes.IT_ms_as_whole_sec)
        tbIgnoreTrenchSwLvl.Text = CStr(ParamFC.IgnoreTrenchSwLvl)
        tbThirdWaterOverride.Text = CStr(ParamFC.ThirdWaterOverrideSec)
        ' VOC machines show five extra settings and fill them from ParamFC. For every other type
        ' the labels and boxes are hidden and not filled here, and their ParamFC fields are saved
        ' on OK with the values read in Load unless a handler changes them.
        Select Case stGroupHD.MachineType
            Case E_MACHINE_TYPES.MT_VOC
                lblVOC_BasketPurge.Visible = True
                lblVOC_SteamGain.Visible = True
                lblVOC_SteamIntegral.Visible = True
                lblVOC_SteamDerivative.Visible = True
                lblVOC_CondenserThreshold.Visible = True

                tbVOC_BasketPurge.Visible = True
                tbVOC_SteamGain.Visible = True
                tbVOC_SteamIntegral.Visible = True
                tbVOC_SteamDerivative.Visible = True
                tbVOC_CondenserThreshold.Visible = True

                tbVOC_BasketPurge.Text = CStr(ParamFC.VOC_PurgeSecs)

                tbVOC_SteamGain.Text = CStr(ParamFC.VOC_SteamPID_Param.Gain)
                tbVOC_SteamIntegral.Text = CStr(ParamFC.VOC_SteamPID_Param.IntegrationTime)
                tbVOC_SteamDerivative.Text = CStr(ParamFC.VOC_SteamPID_Param.DerivativeTime)
                tbVOC_CondenserThreshold.Text = CStr(ParamFC.VOC_CondenserPSI_Threshold)
            Case Else
                lblVOC_BasketPurge.Visible = False
                lblVOC_SteamGain.Visible = False
                lblVOC_SteamIntegral.Visible = False
                lblVOC_SteamDerivative.Visible = False
                lblVOC_CondenserThreshold.Visible = False

                tbVOC_BasketPurge.Visible = False
                tbVOC_SteamGain.Visible = False
                tbVOC_SteamIntegral.Visible = False
                tbVOC_SteamDerivative.Visible = False
                tbVOC_CondenserThreshold.Visible = False
        End Select
        ' Only these three machine types get a title. Any other type keeps the title set on the
        ' form itself.
        Select Case stGroupHD.MachineType
            Case E_MACHINE_TYPES.MT_SideLoader
                Me.Text = "Side Loader Formula Control (FC) Parameters"
            Case E_MACHINE_TYPES.MT_OpenPocket
                Me.Text = "Open Pocket Formula Control (FC) Parameters"
            Case E_MACHINE_TYPES.MT_VOC
                Me.Text = "VOC Formula Control (FC) Parameters"
        End Select
        ' Raises Validating on the child controls so their handlers run once now. The loaded
        ' values go through the same parse and write-back round trip that the operator's edits
        ' will use.
        ValidateChildren()
    End Sub

    ''' <summary>
    ''' Copies the check boxes into ParamFC and then saves. Text boxes need no copying here because
    ''' their Validating handlers already stored each accepted value.
    ''' </summary>
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        'copy control fields into variables
        ParamFC.DrainParam(1).Installed = cbWasteDrain.Checked
        ParamFC.DrainParam(2).Installed = cbDrain2.Checked
        ParamFC.FillParam(1).Installed = cbTW_Installed.Checked
        ParamFC.FillParam(2).Installed = cbHW_Installed.Checked
        ParamFC.FillParam(3).Installed = cb3W_Installed.Checked
        ' Re-applies the machine-type rules from Load, so a box that is hidden but still checked
        ' cannot set these flags.
        If stGroupHD.MachineType = E_MACHINE_TYPES.MT_SideLoader Then
            ParamFC.FillParam(4).Installed = cb4W_Installed.Checked
        Else
            ParamFC.FillParam(4).Installed = False
        End If
        If stGroupHD.MachineType = E_MACHINE_TYPES.MT_SideLoader Or _
            stGroupHD.MachineType = E_MACHINE_TYPES.MT_OpenPocket Then
            ParamFC.ReverseDrains = cbReverseDrains.Checked
        Else
            ParamFC.ReverseDrains = False
        End If
        ' These three flags have no machine-type rule and are taken straight from their boxes.
        ParamFC.SteamSatisfyHoldTimer = cbSteamSatisfyHoldTimer.Checked
        ParamFC.HoldChemTimers = cbHoldChemAccum.Checked
        ParamFC.AmountWeightPrompt = cbWeightPrompt.Checked

        ' Only the installed and disable-steam flags are copied for each chemical. Names, units
        ' and rates were stored by their Validating handlers.
        ParamFC.ChemParam(1).Installed = cbChem1.Checked
        ParamFC.ChemParam(1).DisableSteam = cbChemDisalbleSteam1.Checked

        ParamFC.ChemParam(2).Installed = cbChem2.Checked
        ParamFC.ChemParam(2).DisableSteam = cbChemDisalbleSteam2.Checked

        ParamFC.ChemParam(3).Installed = cbChem3.Checked
        ParamFC.ChemParam(3).DisableSteam = cbChemDisalbleSteam3.Checked

        ParamFC.ChemParam(4).Installed = cbChem4.Checked
        ParamFC.ChemParam(4).DisableSteam = cbChemDisalbleSteam4.Checked

        ParamFC.ChemParam(5).Installed = cbChem5.Checked
        ParamFC.ChemParam(5).DisableSteam = cbChemDisalbleSteam5.Checked

        ParamFC.ChemParam(6).Installed = cbChem6.Checked
        ParamFC.ChemParam(6).DisableSteam = cbChemDisalbleSteam6.Checked

        ParamFC.ChemParam(7).Installed = cbChem7.Checked
        ParamFC.ChemParam(7).DisableSteam = cbChemDisalbleSteam7.Checked

        ParamFC.ChemParam(8).Installed = cbChem8.Checked
        ParamFC.ChemParam(8).DisableSteam = cbChemDisalbleSteam8.Checked

        'copy variables to database
        modSELRENO_CW.PutFC_ParamDB(bytGroupID, ParamFC)
        ' Four writes with the same group ID store the main parameters, the chemicals, the fills
        ' and the drains, all from the one ParamFC. Nothing here checks whether a write succeeded
        ' before the form closes.
        modSELRENO_CW.PutFC_ParamChemDB(bytGroupID, ParamFC)
        modSELRENO_CW.PutFC_ParamFillDB(bytGroupID, ParamFC)
        modSELRENO_CW.PutFC_ParamDrainDB(bytGroupID, ParamFC)
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Closes without writing. Edits that were already parsed into ParamFC are discarded along with
    ''' the form.
    ''' </summary>
    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Numeric handlers share one pattern. Text that IsNumeric accepts is converted with CDec and
    ''' stored, then the stored value is always written back, so text such as abc reverts to the
    ''' last accepted value. No handler sets e.Cancel, so focus is never held in a box.
    ''' </summary>
    Private Sub tbChemMinWaterLvl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemMinWaterLvl.Validating
        If (IsNumeric(tbChemMinWaterLvl.Text) = True) Then
            ParamFC.ChemMinWaterLevel = CDec(tbChemMinWaterLvl.Text)
        End If
        tbChemMinWaterLvl.Text = CStr(ParamFC.ChemMinWaterLevel)
    End Sub

    Private Sub tbExtractMaxWaterLvl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbExtractMaxWaterLvl.Validating
        If (IsNumeric(tbExtractMaxWaterLvl.Text) = True) Then
            ParamFC.ExtractMaxWaterLevel = CDec(tbExtractMaxWaterLvl.Text)
        End If
        tbExtractMaxWaterLvl.Text = CStr(ParamFC.ExtractMaxWaterLevel)
    End Sub

    Private Sub tbSteamMinWaterLvl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbSteamMinWaterLvl.Validating
        If (IsNumeric(tbSteamMinWaterLvl.Text) = True) Then
            ParamFC.SteamMinWaterLevel = CDec(tbSteamMinWaterLvl.Text)
        End If
        tbSteamMinWaterLvl.Text = CStr(ParamFC.SteamMinWaterLevel)
    End Sub

    ''' <summary>
    ''' The PID gain and the integral and derivative times have no range check, so zero or a
    ''' negative value such as -2 is stored as typed.
    ''' </summary>
    Private Sub tbSteamGain_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbSteamGain.Validating
        If (IsNumeric(tbSteamGain.Text) = True) Then
            ParamFC.SteamPID_Param.Gain = CDec(tbSteamGain.Text)
        End If
        tbSteamGain.Text = CStr(ParamFC.SteamPID_Param.Gain)
    End Sub

    Private Sub tbSteamIntegral_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbSteamIntegral.Validating
        If (IsNumeric(tbSteamIntegral.Text) = True) Then
            ParamFC.SteamPID_Param.IntegrationTime = CDec(tbSteamIntegral.Text)
        End If
        tbSteamIntegral.Text = CStr(ParamFC.SteamPID_Param.IntegrationTime)
    End Sub

    Private Sub tbSteamDerivative_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbSteamDerivative.Validating
        If (IsNumeric(tbSteamDerivative.Text) = True) Then
            ParamFC.SteamPID_Param.DerivativeTime = CDec(tbSteamDerivative.Text)
        End If
        tbSteamDerivative.Text = CStr(ParamFC.SteamPID_Param.DerivativeTime)
    End Sub

    ''' <summary>
    ''' The lower and upper deadbands are stored independently. Nothing here compares one with the
    ''' other.
    ''' </summary>
    Private Sub tbLowLevelDB_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbLowLevelDB.Validating
        If (IsNumeric(tbLowLevelDB.Text) = True) Then
            ParamFC.LevelLowerDeadband = CDec(tbLowLevelDB.Text)
        End If
        tbLowLevelDB.Text = CStr(ParamFC.LevelLowerDeadband)
    End Sub

    Private Sub tbUpperLvlDeadband_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbUpperLvlDeadband.Validating
        If (IsNumeric(tbUpperLvlDeadband.Text) = True) Then
            ParamFC.LevelUpperDeadband = CDec(tbUpperLvlDeadband.Text)
        End If
        tbUpperLvlDeadband.Text = CStr(ParamFC.LevelUpperDeadband)
    End Sub

    ''' <summary>
    ''' Timer handlers ask F_InputValid whether the text is acceptable for IT_ms_as_whole_sec.
    ''' Accepted text is converted by Format_For_Storage and narrowed by CInt, and the box is then
    ''' refilled from the stored value with Format_For_Display, so text the check refuses reverts.
    ''' </summary>
    Private Sub tbLowLvlMaint_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbLowLvlMaint.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbLowLvlMaint.Text) = True) Then
            ParamFC.LowLevelMaint = CInt(Format_For_Storage(tbLowLvlMaint.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbLowLvlMaint.Text = Format_For_Display(CType(ParamFC.LowLevelMaint, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    Private Sub tbFillWD_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbFillWD.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbFillWD.Text) = True) Then
            ParamFC.FillWatchDog = CInt(Format_For_Storage(tbFillWD.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbFillWD.Text = Format_For_Display(CType(ParamFC.FillWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    ''' <summary>
    ''' Same timer pattern; the steam watchdog is held in storage form and shown in display form.
    ''' </summary>
    Private Sub tbSteamWD_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbSteamWD.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbSteamWD.Text) = True) Then
            ParamFC.SteamWatchDog = CInt(Format_For_Storage(tbSteamWD.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbSteamWD.Text = Format_For_Display(CType(ParamFC.SteamWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    Private Sub tbChemWD_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemWD.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbChemWD.Text) = True) Then
            ParamFC.ChemWatchDog = CInt(Format_For_Storage(tbChemWD.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbChemWD.Text = Format_For_Display(CType(ParamFC.ChemWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    Private Sub tbDrainWD_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDrainWD.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbDrainWD.Text) = True) Then
            ParamFC.DrainWatchDog = CInt(Format_For_Storage(tbDrainWD.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbDrainWD.Text = Format_For_Display(CType(ParamFC.DrainWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    ''' <summary>
    ''' Last of the watchdog timers. Each has its own field, and no watchdog value is compared with
    ''' another.
    ''' </summary>
    Private Sub tbUnloadWD_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbUnloadWD.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbUnloadWD.Text) = True) Then
            ParamFC.UnloadWatchDog = CInt(Format_For_Storage(tbUnloadWD.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbUnloadWD.Text = Format_For_Display(CType(ParamFC.UnloadWatchDog, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    Private Sub tbMaxMaintFills_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbMaxMaintFills.Validating
        If (IsNumeric(tbMaxMaintFills.Text) = True) AndAlso CInt(tbMaxMaintFills.Text) >= 0 AndAlso CInt(tbMaxMaintFills.Text) <= UInt16.MaxValue Then
            ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4. A result below 0 or
            ' above 65535 does not fit the UInt16 and is refused like text that is not numeric.
            ParamFC.MaxMaintFills = CType(CInt(tbMaxMaintFills.Text), UInt16)
        End If
        tbMaxMaintFills.Text = CStr(ParamFC.MaxMaintFills)
    End Sub

    ''' <summary>
    ''' Same UInt16 guard as the fill count. -0.4 rounds to 0 and is accepted, while 65535.5 rounds
    ''' to 65536 and is refused.
    ''' </summary>
    Private Sub tbMaxMaintSteams_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbMaxMaintSteams.Validating
        If (IsNumeric(tbMaxMaintSteams.Text) = True) AndAlso CInt(tbMaxMaintSteams.Text) >= 0 AndAlso CInt(tbMaxMaintSteams.Text) <= UInt16.MaxValue Then
            ParamFC.MaxMaintSteams = CType(CInt(tbMaxMaintSteams.Text), UInt16)
        End If
        tbMaxMaintSteams.Text = CStr(ParamFC.MaxMaintSteams)
    End Sub

    ''' <summary>
    ''' Timer pattern again, so this field holds the storage form of IT_ms_as_whole_sec, not the
    ''' text as typed.
    ''' </summary>
    Private Sub tbLevelSatisified_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbLevelSatisified.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbLevelSatisified.Text) = True) Then
            ParamFC.LvlSatisfied = CInt(Format_For_Storage(tbLevelSatisified.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbLevelSatisified.Text = Format_For_Display(CType(ParamFC.LvlSatisfied, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    ''' <summary>
    ''' Zero passes this guard, so a sample count of 0 can be stored.
    ''' </summary>
    Private Sub tbLevelSamples_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbLevelSamples.Validating
        If (IsNumeric(tbLevelSamples.Text) = True) AndAlso CInt(tbLevelSamples.Text) >= 0 AndAlso CInt(tbLevelSamples.Text) <= UInt16.MaxValue Then
            ParamFC.LevelSamples = CType(CInt(tbLevelSamples.Text), UInt16)
        End If
        tbLevelSamples.Text = CStr(ParamFC.LevelSamples)
    End Sub

    ''' <summary>
    ''' The weight limit has the same UInt16 guard and rounding, so 100.5 is checked and stored as
    ''' 100.
    ''' </summary>
    Private Sub tbMaxCleanWeight_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbMaxCleanWeight.Validating
        If (IsNumeric(tbMaxCleanWeight.Text) = True) AndAlso CInt(tbMaxCleanWeight.Text) >= 0 AndAlso CInt(tbMaxCleanWeight.Text) <= UInt16.MaxValue Then
            ParamFC.MaxCleanWeight = CType(CInt(tbMaxCleanWeight.Text), UInt16)
        End If
        tbMaxCleanWeight.Text = CStr(ParamFC.MaxCleanWeight)
    End Sub

    Private Sub tbMaxFillLevel_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbMaxFillLevel.Validating
        If (IsNumeric(tbMaxFillLevel.Text) = True) AndAlso CInt(tbMaxFillLevel.Text) >= 0 AndAlso CInt(tbMaxFillLevel.Text) <= Byte.MaxValue Then
            ' This must be 0 to 255 after rounding half to even. 254.5 becomes 254, while 255.5
            ' rounds to 256 and is refused.
            ParamFC.MaxFillLevel = CByte(CDec(tbMaxFillLevel.Text))
        End If
        tbMaxFillLevel.Text = CStr(ParamFC.MaxFillLevel)
    End Sub

    Private Sub tbMaxOOB_Retries_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbMaxOOB_Retries.Validating
        If (IsNumeric(tbMaxOOB_Retries.Text) = True) AndAlso CInt(tbMaxOOB_Retries.Text) >= 0 AndAlso CInt(tbMaxOOB_Retries.Text) <= Byte.MaxValue Then
            ' This must be 0 to 255 after CInt rounding. 255.4 rounds to 255 and is accepted; 256
            ' is refused.
            ParamFC.BalAttemptLimit = CByte(CInt(tbMaxOOB_Retries.Text))
        End If
        tbMaxOOB_Retries.Text = CStr(ParamFC.BalAttemptLimit)
    End Sub

    ''' <summary>
    ''' Drain period and duty are stored through CDec with no range check. Nothing compares the two
    ''' values, so either can be any number IsNumeric accepts.
    ''' </summary>
    Private Sub tbDrainPeriod_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDrainPeriod.Validating
        If (IsNumeric(tbDrainPeriod.Text) = True) Then
            ParamFC.DrainPeriod = CDec(tbDrainPeriod.Text)
        End If
        tbDrainPeriod.Text = CStr(ParamFC.DrainPeriod)
    End Sub

    Private Sub tbDrainDuty_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDrainDuty.Validating
        If (IsNumeric(tbDrainDuty.Text) = True) Then
            ParamFC.DrainDuty = CDec(tbDrainDuty.Text)
        End If
        tbDrainDuty.Text = CStr(ParamFC.DrainDuty)
    End Sub

    ''' <summary>
    ''' Auto log-out uses the same timer conversion pair as the watchdogs, so its value round-trips
    ''' through Format_For_Storage and Format_For_Display.
    ''' </summary>
    Private Sub tbAutoLogOut_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbAutoLogOut.Validating
        If (F_InputValid(E_InputTypes.IT_ms_as_whole_sec, tbAutoLogOut.Text) = True) Then
            ParamFC.LogOut = CInt(Format_For_Storage(tbAutoLogOut.Text, E_InputTypes.IT_ms_as_whole_sec))
        End If
        tbAutoLogOut.Text = Format_For_Display(CType(ParamFC.LogOut, UInt32), E_InputTypes.IT_ms_as_whole_sec)
    End Sub

    ''' <summary>
    ''' Name and units handlers store the text as typed, including empty text, with no check.
    ''' Writing it back leaves the box as it was.
    ''' </summary>
    Private Sub tbChemName1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName1.Validating
        ParamFC.ChemParam(1).Name = tbChemName1.Text
        tbChemName1.Text = ParamFC.ChemParam(1).Name
    End Sub

    ''' <summary>
    ''' Rate for chemical 1. Any numeric text is stored through CDec with no lower bound, so 0 or a
    ''' negative rate is kept.
    ''' </summary>
    Private Sub tbChemUnitsPerS1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS1.Validating
        If (IsNumeric(tbChemUnitsPerS1.Text) = True) Then
            ParamFC.ChemParam(1).UnitsPerSec = CDec(tbChemUnitsPerS1.Text)
        End If
        tbChemUnitsPerS1.Text = CStr(ParamFC.ChemParam(1).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit1.Validating
        ParamFC.ChemParam(1).Units = tbChemUnit1.Text
        tbChemUnit1.Text = ParamFC.ChemParam(1).Units
    End Sub

    Private Sub tbChemName2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName2.Validating
        ParamFC.ChemParam(2).Name = tbChemName2.Text
        tbChemName2.Text = ParamFC.ChemParam(2).Name
    End Sub

    ''' <summary>
    ''' Handlers for chemicals 2 to 8 repeat chemical 1's pattern, each on its own array index and
    ''' its own controls.
    ''' </summary>
    Private Sub tbChemUnitsPerS2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS2.Validating
        If (IsNumeric(tbChemUnitsPerS2.Text) = True) Then
            ParamFC.ChemParam(2).UnitsPerSec = CDec(tbChemUnitsPerS2.Text)
        End If
        tbChemUnitsPerS2.Text = CStr(ParamFC.ChemParam(2).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit2.Validating
        ParamFC.ChemParam(2).Units = tbChemUnit2.Text
        tbChemUnit2.Text = ParamFC.ChemParam(2).Units
    End Sub

    Private Sub tbChemName3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName3.Validating
        ParamFC.ChemParam(3).Name = tbChemName3.Text
        tbChemName3.Text = ParamFC.ChemParam(3).Name
    End Sub

    Private Sub tbChemUnitsPerS3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS3.Validating
        If (IsNumeric(tbChemUnitsPerS3.Text) = True) Then
            ParamFC.ChemParam(3).UnitsPerSec = CDec(tbChemUnitsPerS3.Text)
        End If
        tbChemUnitsPerS3.Text = CStr(ParamFC.ChemParam(3).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit3.Validating
        ParamFC.ChemParam(3).Units = tbChemUnit3.Text
        tbChemUnit3.Text = ParamFC.ChemParam(3).Units
    End Sub

    Private Sub tbChemName4_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName4.Validating
        ParamFC.ChemParam(4).Name = tbChemName4.Text
        tbChemName4.Text = ParamFC.ChemParam(4).Name
    End Sub

    Private Sub tbChemUnitsPerS4_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS4.Validating
        If (IsNumeric(tbChemUnitsPerS4.Text) = True) Then
            ParamFC.ChemParam(4).UnitsPerSec = CDec(tbChemUnitsPerS4.Text)
        End If
        tbChemUnitsPerS4.Text = CStr(ParamFC.ChemParam(4).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit4_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit4.Validating
        ParamFC.ChemParam(4).Units = tbChemUnit4.Text
        tbChemUnit4.Text = ParamFC.ChemParam(4).Units
    End Sub

    Private Sub tbChemName5_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName5.Validating
        ParamFC.ChemParam(5).Name = tbChemName5.Text
        tbChemName5.Text = ParamFC.ChemParam(5).Name
    End Sub

    Private Sub tbChemUnitsPerS5_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS5.Validating
        If (IsNumeric(tbChemUnitsPerS5.Text) = True) Then
            ParamFC.ChemParam(5).UnitsPerSec = CDec(tbChemUnitsPerS5.Text)
        End If
        tbChemUnitsPerS5.Text = CStr(ParamFC.ChemParam(5).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit5_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit5.Validating
        ParamFC.ChemParam(5).Units = tbChemUnit5.Text
        tbChemUnit5.Text = ParamFC.ChemParam(5).Units
    End Sub

    Private Sub tbChemName6_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName6.Validating
        ParamFC.ChemParam(6).Name = tbChemName6.Text
        tbChemName6.Text = ParamFC.ChemParam(6).Name
    End Sub

    Private Sub tbChemUnitsPerS6_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS6.Validating
        If (IsNumeric(tbChemUnitsPerS6.Text) = True) Then
            ParamFC.ChemParam(6).UnitsPerSec = CDec(tbChemUnitsPerS6.Text)
        End If
        tbChemUnitsPerS6.Text = CStr(ParamFC.ChemParam(6).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit6_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit6.Validating
        ParamFC.ChemParam(6).Units = tbChemUnit6.Text
        tbChemUnit6.Text = ParamFC.ChemParam(6).Units
    End Sub

    Private Sub tbChemName7_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName7.Validating
        ParamFC.ChemParam(7).Name = tbChemName7.Text
        tbChemName7.Text = ParamFC.ChemParam(7).Name
    End Sub

    Private Sub tbChemUnitsPerS7_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS7.Validating
        If (IsNumeric(tbChemUnitsPerS7.Text) = True) Then
            ParamFC.ChemParam(7).UnitsPerSec = CDec(tbChemUnitsPerS7.Text)
        End If
        tbChemUnitsPerS7.Text = CStr(ParamFC.ChemParam(7).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit7_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit7.Validating
        ParamFC.ChemParam(7).Units = tbChemUnit7.Text
        tbChemUnit7.Text = ParamFC.ChemParam(7).Units
    End Sub

    Private Sub tbChemName8_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemName8.Validating
        ParamFC.ChemParam(8).Name = tbChemName8.Text
        tbChemName8.Text = ParamFC.ChemParam(8).Name
    End Sub

    ''' <summary>
    ''' Last rate handler. Slot 8 is the highest index this form edits, which matches the loop in
    ''' Load that blanks slots 9 and up.
    ''' </summary>
    Private Sub tbChemUnitsPerS8_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnitsPerS8.Validating
        If (IsNumeric(tbChemUnitsPerS8.Text) = True) Then
            ParamFC.ChemParam(8).UnitsPerSec = CDec(tbChemUnitsPerS8.Text)
        End If
        tbChemUnitsPerS8.Text = CStr(ParamFC.ChemParam(8).UnitsPerSec)
    End Sub

    Private Sub tbChemUnit8_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbChemUnit8.Validating
        ParamFC.ChemParam(8).Units = tbChemUnit8.Text
        tbChemUnit8.Text = ParamFC.ChemParam(8).Units
    End Sub

    ''' <summary>
    ''' Connection settings are strings stored without any check, so an empty host, user or database
    ''' name is saved as empty.
    ''' </summary>
    Private Sub tbDB_Host_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDB_Host.Validating
        ParamFC.SQLServerName = tbDB_Host.Text
        tbDB_Host.Text = ParamFC.SQLServerName
    End Sub

    Private Sub tbDB_User_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDB_User.Validating
        ParamFC.SQLServerUserName = tbDB_User.Text
        tbDB_User.Text = ParamFC.SQLServerUserName
    End Sub

    ''' <summary>
    ''' The password is stored on every TextChanged, not on validation, so ParamFC follows each
    ''' keystroke. Load's assignment of the stored password also raises this handler.
    ''' </summary>
    Private Sub tbDB_Password_TextChanged(sender As Object, e As EventArgs) Handles tbDB_Password.TextChanged
        ParamFC.SQLServerPassword = tbDB_Password.Text
        tbDB_Password.Text = ParamFC.SQLServerPassword
    End Sub

    Private Sub tbDB_Name_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDB_Name.Validating
        ParamFC.SQLSeverdbName = tbDB_Name.Text
        tbDB_Name.Text = ParamFC.SQLSeverdbName
    End Sub

    ''' <summary>
    ''' Converts by hand: CDbl of the text times 1000, rounded by CInt half to even. For 2.5 this
    ''' stores 2500, and 0.0005 gives 0.5, which rounds to 0.
    ''' </summary>
    Private Sub tbTrenchLvlOk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbTrenchLvlOk.Validating
        If (IsNumeric(tbTrenchLvlOk.Text) = True) Then
            ParamFC.TrenchLvlOk = CInt(CDbl(tbTrenchLvlOk.Text) * 1000)
        End If
        ' An Integer divided by an Integer with / gives a Double, so 2500 is shown as 2.5, not 2.
        tbTrenchLvlOk.Text = CStr((ParamFC.TrenchLvlOk) / 1000)
    End Sub

    ''' <summary>
    ''' Stored through CDec with no range check, unlike the whole-number fields around it.
    ''' </summary>
    Private Sub tbIgnoreTrenchSwLvl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbIgnoreTrenchSwLvl.Validating
        If (IsNumeric(tbIgnoreTrenchSwLvl.Text) = True) Then
            ParamFC.IgnoreTrenchSwLvl = CDec(tbIgnoreTrenchSwLvl.Text)
        End If
        tbIgnoreTrenchSwLvl.Text = CStr(ParamFC.IgnoreTrenchSwLvl)
    End Sub

    Private Sub tbThirdWaterOverride_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbThirdWaterOverride.Validating
        If (IsNumeric(tbThirdWaterOverride.Text) = True) AndAlso CInt(tbThirdWaterOverride.Text) >= 0 AndAlso CInt(tbThirdWaterOverride.Text) <= UInt16.MaxValue Then
            ' This must be 0 to 65535 after rounding half to even. 10.5 becomes 10, and negative
            ' text is refused.
            ParamFC.ThirdWaterOverrideSec = CUShort(CDec(tbThirdWaterOverride.Text))
        End If
        tbThirdWaterOverride.Text = CStr(ParamFC.ThirdWaterOverrideSec)
    End Sub

    ''' <summary>
    ''' The CInt guard and the CUShort that stores the value both round half to even, so they agree.
    ''' 30.5 is checked as 30 and stored as 30.
    ''' </summary>
    Private Sub tbVOC_BasketPurge_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbVOC_BasketPurge.Validating
        If (IsNumeric(tbVOC_BasketPurge.Text) = True) AndAlso CInt(tbVOC_BasketPurge.Text) >= 0 AndAlso CInt(tbVOC_BasketPurge.Text) <= UInt16.MaxValue Then
            ParamFC.VOC_PurgeSecs = CUShort(CDec(tbVOC_BasketPurge.Text))
        End If
        tbVOC_BasketPurge.Text = CStr(ParamFC.VOC_PurgeSecs)
    End Sub

    ''' <summary>
    ''' The VOC PID handlers follow the main steam PID handlers but write the separate
    ''' VOC_SteamPID_Param set.
    ''' </summary>
    Private Sub tbVOC_SteamGain_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbVOC_SteamGain.Validating
        If (IsNumeric(tbVOC_SteamGain.Text) = True) Then
            ParamFC.VOC_SteamPID_Param.Gain = CDec(tbVOC_SteamGain.Text)
        End If
        tbVOC_SteamGain.Text = CStr(ParamFC.VOC_SteamPID_Param.Gain)
    End Sub

    Private Sub tbVOC_SteamIntegral_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbVOC_SteamIntegral.Validating
        If (IsNumeric(tbVOC_SteamIntegral.Text) = True) Then
            ParamFC.VOC_SteamPID_Param.IntegrationTime = CDec(tbVOC_SteamIntegral.Text)
        End If
        tbVOC_SteamIntegral.Text = CStr(ParamFC.VOC_SteamPID_Param.IntegrationTime)
    End Sub

    Private Sub tbVOC_SteamDerivative_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbVOC_SteamDerivative.Validating
        If (IsNumeric(tbVOC_SteamDerivative.Text) = True) Then
            ParamFC.VOC_SteamPID_Param.DerivativeTime = CDec(tbVOC_SteamDerivative.Text)
        End If
        tbVOC_SteamDerivative.Text = CStr(ParamFC.VOC_SteamPID_Param.DerivativeTime)
    End Sub

    ''' <summary>
    ''' Last VOC setting. Like the others it is stored only when IsNumeric accepts the text, and it
    ''' has no range check.
    ''' </summary>
    Private Sub tbVOC_CondenserThreshold_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbVOC_CondenserThreshold.Validating
        If (IsNumeric(tbVOC_CondenserThreshold.Text) = True) Then
            ParamFC.VOC_CondenserPSI_Threshold = CDec(tbVOC_CondenserThreshold.Text)
        End If
        tbVOC_CondenserThreshold.Text = CStr(ParamFC.VOC_CondenserPSI_Threshold)
    End Sub

End Class
