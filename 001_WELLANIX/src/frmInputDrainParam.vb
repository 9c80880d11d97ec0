''' <summary>
''' Dialog that edits one drain instruction held in DrainInst, with Metric choosing the level units
''' shown. Load fills the controls from DrainInst, then calls ValidateChildren so that every
''' Validating handler runs once. That pass writes the control values back and sets which timed
''' fields are enabled. Each later Validating handler copies its control into DrainInst. OK and
''' Cancel set Submit before closing, so the caller reads Submit and DrainInst afterwards.
''' </summary>
Friend Class frmInputDrainParam
    Inherits System.Windows.Forms.Form


    Public bytGroupID As Byte
    Public DrainInst As ST_Formula
    Public Submit
    Public Metric As Boolean

    ''' <summary>
    ''' Copy of DrainInst as it was when the form loaded.
    ''' </summary>
    Private InitDrainInst As ST_Formula

    Private Sub FrmInputDrainParam_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        InitDrainInst = DrainInst

        ' Index 0 is a step drain; any other instruction is shown as index 1, a timed drain.
        cboType.SelectedIndex = IIf(DrainInst.eInst = E_INSTRUCTIONS.INST_STEP_DRAIN, 0, 1)
        ' intParam1 is 1-based, so drain 2 maps to index 1; cboDrain_Validating adds the 1 back.
        cboDrain.SelectedIndex = DrainInst.intParam1 - 1
       
        lblTimedDrainLvlUnits.Text = IIf(Metric, "cm", "in")
        txtTimedDrainLevel.Text = Format_For_Display(DrainInst.intParam2, E_InputTypes.IT_Level)
        txtTimedDrainQty.Text = Format_For_Display(DrainInst.intParam3, E_InputTypes.IT_Numeric)


        Me.ValidateChildren()

    End Sub

    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Submit = True
        Me.Close()
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Submit = False
        Me.Close()
    End Sub

    Private Sub cboType_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboType.Validating
        DrainInst.eInst = IIf(cboType.SelectedIndex = 0, E_INSTRUCTIONS.INST_STEP_DRAIN, E_INSTRUCTIONS.INST_TIMED_DRAIN)
        ' Level and quantity apply only to timed drains, so they are disabled for step drains.
        If DrainInst.eInst = E_INSTRUCTIONS.INST_TIMED_DRAIN Then
            txtTimedDrainLevel.Enabled = True
            txtTimedDrainQty.Enabled = True
        Else
            txtTimedDrainLevel.Enabled = False
            txtTimedDrainQty.Enabled = False
        End If
    End Sub
    Private Sub cboDrain_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboDrain.Validating
        DrainInst.intParam1 = cboDrain.SelectedIndex + 1
    End Sub
    Private Sub txtTimedDrainLevel_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimedDrainLevel.Validating
        If F_InputValid(E_InputTypes.IT_Level, txtTimedDrainLevel.Text) Then
            DrainInst.intParam2 = Format_For_Storage(txtTimedDrainLevel.Text, E_InputTypes.IT_Level)
        End If
        ' Invalid text leaves the stored value unchanged, so rewriting the box from it reverts the
        ' bad entry.
        txtTimedDrainLevel.Text = Format_For_Display(DrainInst.intParam2, E_InputTypes.IT_Level)
    End Sub

    Private Sub txtTimedDrainQty_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimedDrainQty.Validating
        If F_InputValid(E_InputTypes.IT_Numeric, txtTimedDrainQty.Text) Then
            DrainInst.intParam3 = Format_For_Storage(txtTimedDrainQty.Text, E_InputTypes.IT_Numeric)
        End If
        ' As with the level, invalid quantity text is replaced by the last stored value.
        txtTimedDrainQty.Text = Format_For_Display(DrainInst.intParam3, E_InputTypes.IT_Numeric)

    End Sub

End Class
