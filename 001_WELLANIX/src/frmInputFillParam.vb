''' <summary>
''' A dialog that edits two ST_Formula values: a fill level with lower and upper temperatures
''' entered as text, and three zone-water masks set through twelve checkboxes. On load it reads the
''' group's limits with GetParamFC_DB, keeps the values it was given, and fills the controls from
''' them. Each text box's Validating handler parses, clamps and reformats its entry straight into
''' LvlTempInst, while the masks are written only when OK is clicked. The public fields are read at
''' load, so they must be set before the form loads; Submit is True after OK and False after Cancel.
''' </summary>
Friend Class frmInputFillParam
    Public bytGroupID As Byte
    Public LvlTempInst As ST_Formula
    Public ZoneWaterInst As ST_Formula
    Public Metric As Boolean
    Public Submit
    Private InitLvlTempInst As ST_Formula
    Private InitZoneWaterInst As ST_Formula
    Private ParamFC As ST_ParamFC
    Private Sub FrmInputFillParam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ParamFC = GetParamFC_DB(bytGroupID)
        ' Held for cmdCancel_Click, which assigns these back because the Validating handlers
        ' change LvlTempInst while the user edits.
        InitLvlTempInst = LvlTempInst
        InitZoneWaterInst = ZoneWaterInst
        'Refresh Form to starting defaults
        chkBelowZone4th.Checked = ZoneWaterInst.intParam1 And 8
        ' intParam1 (below), intParam2 (in) and intParam3 (above) are each a 4-bit mask: 8 = 4th,
        ' 4 = 3rd, 2 = hot, 1 = cold. A nonzero And result converts to True, so a mask of 10
        ' checks 4th and hot.
        chkBelowZone3rd.Checked = ZoneWaterInst.intParam1 And 4
        chkBelowZoneHot.Checked = ZoneWaterInst.intParam1 And 2
        chkBelowZoneCold.Checked = ZoneWaterInst.intParam1 And 1
        chkInZone4th.Checked = ZoneWaterInst.intParam2 And 8
        chkInZone3rd.Checked = ZoneWaterInst.intParam2 And 4
        chkInZoneHot.Checked = ZoneWaterInst.intParam2 And 2
        chkInZoneCold.Checked = ZoneWaterInst.intParam2 And 1
        chkAboveZone4th.Checked = ZoneWaterInst.intParam3 And 8
        chkAboveZone3rd.Checked = ZoneWaterInst.intParam3 And 4
        chkAboveZoneHot.Checked = ZoneWaterInst.intParam3 And 2
        chkAboveZoneCold.Checked = ZoneWaterInst.intParam3 And 1

        lblLvlUnits.Text = IIf(Metric, "cm", "in")
        txtLvl.Text = Format_For_Display(LvlTempInst.intParam1, E_InputTypes.IT_Level)
        lblLowerTempUnits.Text = IIf(Metric, "C", "F")
        txtLowerTemp.Text = Format_For_Display(LvlTempInst.intParam2, E_InputTypes.IT_Temp)
        lblUpperTempUnits.Text = IIf(Metric, "C", "F")
        txtUpperTemp.Text = Format_For_Display(LvlTempInst.intParam3, E_InputTypes.IT_Temp)

        ' Runs each text box's Validating handler once, so values that arrive out of range are
        ' clamped and redisplayed before the user edits.
        ValidateChildren()
        Me.Show()
        txtLvl.Focus()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        LvlTempInst = InitLvlTempInst
        ZoneWaterInst = InitZoneWaterInst
        Submit = False
        Me.Close()
    End Sub
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Rebuilds each mask from its checkboxes, the reverse of the load step. For example, 3rd
        ' and cold checked gives 4 + 1 = 5. Level and temperatures need nothing here because their
        ' Validating handlers have already stored them.
        ZoneWaterInst.intParam1 = IIf(chkBelowZone4th.Checked, 8, 0)
        ZoneWaterInst.intParam1 += IIf(chkBelowZone3rd.Checked, 4, 0)
        ZoneWaterInst.intParam1 += IIf(chkBelowZoneHot.Checked, 2, 0)
        ZoneWaterInst.intParam1 += IIf(chkBelowZoneCold.Checked, 1, 0)
        ZoneWaterInst.intParam2 = IIf(chkInZone4th.Checked, 8, 0)
        ZoneWaterInst.intParam2 += IIf(chkInZone3rd.Checked, 4, 0)
        ZoneWaterInst.intParam2 += IIf(chkInZoneHot.Checked, 2, 0)
        ZoneWaterInst.intParam2 += IIf(chkInZoneCold.Checked, 1, 0)
        ZoneWaterInst.intParam3 = IIf(chkAboveZone4th.Checked, 8, 0)
        ZoneWaterInst.intParam3 += IIf(chkAboveZone3rd.Checked, 4, 0)
        ZoneWaterInst.intParam3 += IIf(chkAboveZoneHot.Checked, 2, 0)
        ZoneWaterInst.intParam3 += IIf(chkAboveZoneCold.Checked, 1, 0)
        Submit = True
        Me.Close()
    End Sub
    Private Sub txtLvl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtLvl.Validating
        ' Text that fails F_InputValid keeps the previously stored value, and the last line writes
        ' that value back into the box.
        If F_InputValid(E_InputTypes.IT_Level, (txtLvl.Text)) Then
            LvlTempInst.intParam1 = Format_For_Storage(txtLvl.Text, E_InputTypes.IT_Level)
        End If
        ' The cap is MaxFillLevel * 10 in stored units, so a MaxFillLevel of 30 limits the level
        ' to 300. Negative values become 0.
        If LvlTempInst.intParam1 > ParamFC.MaxFillLevel * 10 Then
            LvlTempInst.intParam1 = ParamFC.MaxFillLevel * 10
        ElseIf LvlTempInst.intParam1 < 0 Then
            LvlTempInst.intParam1 = 0
        End If
        txtLvl.Text = Format_For_Display(LvlTempInst.intParam1, E_InputTypes.IT_Level)
    End Sub
    Private Sub txtLowerTemp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtLowerTemp.Validating
        If F_InputValid(E_InputTypes.IT_Temp, (txtLowerTemp.Text)) Then
            LvlTempInst.intParam2 = Format_For_Storage(txtLowerTemp.Text, E_InputTypes.IT_Temp)
        End If
        ' Uses the same clamp as the level, with conMaxFillTemp as the ceiling and 0 as the floor.
        If LvlTempInst.intParam2 > conMaxFillTemp Then
            LvlTempInst.intParam2 = conMaxFillTemp
        ElseIf LvlTempInst.intParam2 < 0 Then
            LvlTempInst.intParam2 = 0
        End If
        txtLowerTemp.Text = Format_For_Display(LvlTempInst.intParam2, E_InputTypes.IT_Temp)
    End Sub
    Private Sub txtUpperTemp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtUpperTemp.Validating
        If F_InputValid(E_InputTypes.IT_Temp, (txtUpperTemp.Text)) Then
            LvlTempInst.intParam3 = Format_For_Storage(txtUpperTemp.Text, E_InputTypes.IT_Temp)
        End If
        ' The upper temperature is clamped on its own, with no comparison against the lower
        ' temperature.
        If LvlTempInst.intParam3 > conMaxFillTemp Then
            LvlTempInst.intParam3 = conMaxFillTemp
        ElseIf LvlTempInst.intParam3 < 0 Then
            LvlTempInst.intParam3 = 0
        End If
        txtUpperTemp.Text = Format_For_Display(LvlTempInst.intParam3, E_InputTypes.IT_Temp)
    End Sub
    Private Sub TxtLvl_TextChanged(sender As Object, e As EventArgs) Handles txtLvl.TextChanged
    End Sub
End Class
