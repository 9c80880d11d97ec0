''' <summary>
''' A modal dialog for choosing which of eight chemicals to apply, with an instruction type and a
''' quantity for each. The caller must set ParamFC before the form loads, because Load copies each
''' chemical's name into its check box. Unit labels follow the type combo, and each quantity box is
''' parsed into ChemicalParam when it loses focus. After the window closes, the caller reads Submit
''' and the three public arrays: Submit is True only after OK, and Cancel clears every
''' ChemicalSelected entry.
''' </summary>
Friend Class frmInputChemParam
    Inherits System.Windows.Forms.Form
#Region "Public Variables"
    ''' <summary>
    ''' Indexed from 1 by every handler here, so slot 0 is never read or written. The OK handler
    ''' writes slots 1 to 8, while Cancel clears 1 to conMaxChemicals.
    ''' </summary>
    Public ChemicalSelected(conMaxChemicals) As Boolean
    ''' <summary>
    ''' Holds the raw SelectedIndex of each chemical's type combo. Index 1 is the choice that the
    ''' unit labels treat as per-CWT.
    ''' </summary>
    Public ChemicalInstType(conMaxChemicals) As Byte
    ''' <summary>
    ''' Holds each quantity in the stored form returned by Format_For_Storage. Its Validating
    ''' handler keeps the value current, and OK writes it once more.
    ''' </summary>
    Public ChemicalParam(conMaxChemicals) As UShort
    ''' <summary>
    ''' Lets the caller tell OK from Cancel once the dialog has closed. It is also False if the
    ''' window is closed without either button.
    ''' </summary>
    Public Submit As Boolean
    ''' <summary>
    ''' Supplies the Name and Units of each chemical. Load and the unit-label handlers read it, so
    ''' it must be filled in before the form is shown.
    ''' </summary>
    Public ParamFC As modSELRENO_CW.ST_ParamFC
#End Region
#Region "Cancel Button Click"
    ''' <summary>
    ''' Clears only the selection flags; ChemicalInstType and ChemicalParam keep whatever the
    ''' Validating handlers last stored. A caller that checks ChemicalSelected or Submit therefore
    ''' ignores them.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim i As Integer
        'loop through and set all to false
        For i = 1 To conMaxChemicals
            Me.ChemicalSelected(i) = False
        Next i
        'unflag submit
        Me.Submit = False

        'close window
        Me.Close()
    End Sub
#End Region
#Region "Ok Button Click"
    ''' <summary>
    ''' Copies the state of every row into the public arrays, whether or not the row is checked.
    ''' Unchecked rows still carry their type and quantity, so a caller must test ChemicalSelected
    ''' before using them.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Each row follows the same three-step pattern: the selected flag, the combo index
        ' narrowed into a Byte, and the quantity text converted by Format_For_Storage.
        Me.ChemicalSelected(1) = Me.chkChem1.Checked
        Me.ChemicalInstType(1) = Me.cboChemInstType1.SelectedIndex
        Me.ChemicalParam(1) = Format_For_Storage(Me.txtChemQty1.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(2) = Me.chkChem2.Checked
        Me.ChemicalInstType(2) = Me.cboChemInstType2.SelectedIndex
        Me.ChemicalParam(2) = Format_For_Storage(Me.txtChemQty2.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(3) = Me.chkChem3.Checked
        Me.ChemicalInstType(3) = Me.cboChemInstType3.SelectedIndex
        Me.ChemicalParam(3) = Format_For_Storage(Me.txtChemQty3.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(4) = Me.chkChem4.Checked
        Me.ChemicalInstType(4) = Me.cboChemInstType4.SelectedIndex
        Me.ChemicalParam(4) = Format_For_Storage(Me.txtChemQty4.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(5) = Me.chkChem5.Checked
        Me.ChemicalInstType(5) = Me.cboChemInstType5.SelectedIndex
        Me.ChemicalParam(5) = Format_For_Storage(Me.txtChemQty5.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(6) = Me.chkChem6.Checked
        Me.ChemicalInstType(6) = Me.cboChemInstType6.SelectedIndex
        Me.ChemicalParam(6) = Format_For_Storage(Me.txtChemQty6.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(7) = Me.chkChem7.Checked
        Me.ChemicalInstType(7) = Me.cboChemInstType7.SelectedIndex
        Me.ChemicalParam(7) = Format_For_Storage(Me.txtChemQty7.Text, E_InputTypes.IT_10ths)

        Me.ChemicalSelected(8) = Me.chkChem8.Checked
        Me.ChemicalInstType(8) = Me.cboChemInstType8.SelectedIndex
        Me.ChemicalParam(8) = Format_For_Storage(Me.txtChemQty8.Text, E_InputTypes.IT_10ths)

        'flag submit
        Me.Submit = True

        'close window
        Me.Close()
    End Sub
#End Region
#Region "Load Form"
    ''' <summary>
    ''' Resets every row to unchecked, type index 0 and quantity 0. Nothing the caller put in the
    ''' public arrays before showing the form is used to fill the controls.
    ''' </summary>
    Private Sub frmInputChemParam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'chemical 1
        Me.chkChem1.Text = Me.ParamFC.ChemParam(1).Name
        Me.chkChem1.Checked = False
        ' Setting the index here raises SelectedIndexChanged when the index actually changes, and
        ' that is what fills the unit label at load time.
        Me.cboChemInstType1.SelectedIndex = 0
        ' The integer 0 is turned into the string "0" when it is assigned to Text.
        Me.txtChemQty1.Text = 0
        'chemical 2
        Me.chkChem2.Text = Me.ParamFC.ChemParam(2).Name
        Me.chkChem2.Checked = False
        Me.cboChemInstType2.SelectedIndex = 0
        Me.txtChemQty2.Text = 0
        'chemical 3
        Me.chkChem3.Text = Me.ParamFC.ChemParam(3).Name
        Me.chkChem3.Checked = False
        Me.cboChemInstType3.SelectedIndex = 0
        Me.txtChemQty3.Text = 0
        'chemical 4
        Me.chkChem4.Text = Me.ParamFC.ChemParam(4).Name
        Me.chkChem4.Checked = False
        Me.cboChemInstType4.SelectedIndex = 0
        Me.txtChemQty4.Text = 0
        'chemical 5
        Me.chkChem5.Text = Me.ParamFC.ChemParam(5).Name
        Me.chkChem5.Checked = False
        Me.cboChemInstType5.SelectedIndex = 0
        Me.txtChemQty5.Text = 0
        'chemical 6
        Me.chkChem6.Text = Me.ParamFC.ChemParam(6).Name
        Me.chkChem6.Checked = False
        Me.cboChemInstType6.SelectedIndex = 0
        Me.txtChemQty6.Text = 0
        'chemical 7
        Me.chkChem7.Text = Me.ParamFC.ChemParam(7).Name
        Me.chkChem7.Checked = False
        Me.cboChemInstType7.SelectedIndex = 0
        Me.txtChemQty7.Text = 0
        'chemical 8
        Me.chkChem8.Text = Me.ParamFC.ChemParam(8).Name
        Me.chkChem8.Checked = False
        Me.cboChemInstType8.SelectedIndex = 0
        Me.txtChemQty8.Text = 0

        ' Runs every quantity Validating handler at once. Each parses its "0", stores the result
        ' in ChemicalParam and rewrites the box in display format, so the arrays and the text
        ' agree before the user types anything.
        Me.ValidateChildren()
    End Sub

    Private Sub cboChemInstType1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType1.SelectedIndexChanged
        ' Index 1 adds "/CWT" to the chemical's unit string; any other index shows the bare units.
        ' For example, if Units is "oz", index 1 shows "oz/CWT" and index 0 shows "oz". The other
        ' seven handlers repeat this for their own row.
        If Me.cboChemInstType1.SelectedIndex = 1 Then
            Me.lblChemUnits1.Text = Me.ParamFC.ChemParam(1).Units & "/CWT"
        Else
            Me.lblChemUnits1.Text = Me.ParamFC.ChemParam(1).Units
        End If
    End Sub

    Private Sub cboChemInstType2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType2.SelectedIndexChanged
        If Me.cboChemInstType2.SelectedIndex = 1 Then
            Me.lblChemUnits2.Text = Me.ParamFC.ChemParam(2).Units & "/CWT"
        Else
            Me.lblChemUnits2.Text = Me.ParamFC.ChemParam(2).Units
        End If
    End Sub

    Private Sub cboChemInstType3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType3.SelectedIndexChanged
        If Me.cboChemInstType3.SelectedIndex = 1 Then
            Me.lblChemUnits3.Text = Me.ParamFC.ChemParam(3).Units & "/CWT"
        Else
            Me.lblChemUnits3.Text = Me.ParamFC.ChemParam(3).Units
        End If
    End Sub

    Private Sub cboChemInstType4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType4.SelectedIndexChanged
        If Me.cboChemInstType4.SelectedIndex = 1 Then
            Me.lblChemUnits4.Text = Me.ParamFC.ChemParam(4).Units & "/CWT"
        Else
            Me.lblChemUnits4.Text = Me.ParamFC.ChemParam(4).Units
        End If
    End Sub

    Private Sub cboChemInstType5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType5.SelectedIndexChanged
        If Me.cboChemInstType5.SelectedIndex = 1 Then
            Me.lblChemUnits5.Text = Me.ParamFC.ChemParam(5).Units & "/CWT"
        Else
            Me.lblChemUnits5.Text = Me.ParamFC.ChemParam(5).Units
        End If
    End Sub

    Private Sub cboChemInstType6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType6.SelectedIndexChanged
        If Me.cboChemInstType6.SelectedIndex = 1 Then
            Me.lblChemUnits6.Text = Me.ParamFC.ChemParam(6).Units & "/CWT"
        Else
            Me.lblChemUnits6.Text = Me.ParamFC.ChemParam(6).Units
        End If
    End Sub

    Private Sub cboChemInstType7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType7.SelectedIndexChanged
        If Me.cboChemInstType7.SelectedIndex = 1 Then
            Me.lblChemUnits7.Text = Me.ParamFC.ChemParam(7).Units & "/CWT"
        Else
            Me.lblChemUnits7.Text = Me.ParamFC.ChemParam(7).Units
        End If
    End Sub

    Private Sub cboChemInstType8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChemInstType8.SelectedIndexChanged
        If Me.cboChemInstType8.SelectedIndex = 1 Then
            Me.lblChemUnits8.Text = Me.ParamFC.ChemParam(8).Units & "/CWT"
        Else
            Me.lblChemUnits8.Text = Me.ParamFC.ChemParam(8).Units
        End If
    End Sub

#End Region
#Region "Validate Inputs"
    ''' <summary>
    ''' Runs when the box loses focus, and also for each box during ValidateChildren in Load. Valid
    ''' text replaces the stored quantity. Invalid text leaves the earlier value in place, and the
    ''' box is then rewritten from that value.
    ''' </summary>
    Private Sub txtChemQty1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty1.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty1.Text) Then
            Me.ChemicalParam(1) = Format_For_Storage(Me.txtChemQty1.Text, E_InputTypes.IT_10ths)
        End If
        ' Always rewrites the box from the stored value, so the display never differs from
        ' ChemicalParam. For example, if the user types something F_InputValid rejects, the box
        ' goes back to the last accepted quantity. e.Cancel is never set, so focus can always
        ' leave.
        Me.txtChemQty1.Text = Format_For_Display(Me.ChemicalParam(1), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same rule as chemical 1, applied to row 2 and slot 2 of ChemicalParam.
    ''' </summary>
    Private Sub txtChemQty2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty2.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty2.Text) Then
            Me.ChemicalParam(2) = Format_For_Storage(Me.txtChemQty2.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty2.Text = Format_For_Display(Me.ChemicalParam(2), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same pattern for row 3; only the control names and the array index change.
    ''' </summary>
    Private Sub txtChemQty3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty3.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty3.Text) Then
            Me.ChemicalParam(3) = Format_For_Storage(Me.txtChemQty3.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty3.Text = Format_For_Display(Me.ChemicalParam(3), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same pattern for row 4: invalid text is dropped and the stored value is shown again.
    ''' </summary>
    Private Sub txtChemQty4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty4.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty4.Text) Then
            Me.ChemicalParam(4) = Format_For_Storage(Me.txtChemQty4.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty4.Text = Format_For_Display(Me.ChemicalParam(4), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same pattern for row 5.
    ''' </summary>
    Private Sub txtChemQty5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty5.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty5.Text) Then
            Me.ChemicalParam(5) = Format_For_Storage(Me.txtChemQty5.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty5.Text = Format_For_Display(Me.ChemicalParam(5), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same pattern for row 6.
    ''' </summary>
    Private Sub txtChemQty6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty6.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty6.Text) Then
            Me.ChemicalParam(6) = Format_For_Storage(Me.txtChemQty6.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty6.Text = Format_For_Display(Me.ChemicalParam(6), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same pattern for row 7.
    ''' </summary>
    Private Sub txtChemQty7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty7.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty7.Text) Then
            Me.ChemicalParam(7) = Format_For_Storage(Me.txtChemQty7.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty7.Text = Format_For_Display(Me.ChemicalParam(7), E_InputTypes.IT_10ths)
    End Sub

    ''' <summary>
    ''' The same pattern for row 8, the last row the OK handler copies.
    ''' </summary>
    Private Sub txtChemQty8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChemQty8.Validating
        If F_InputValid(E_InputTypes.IT_10ths, Me.txtChemQty8.Text) Then
            Me.ChemicalParam(8) = Format_For_Storage(Me.txtChemQty8.Text, E_InputTypes.IT_10ths)
        End If
        Me.txtChemQty8.Text = Format_For_Display(Me.ChemicalParam(8), E_InputTypes.IT_10ths)
    End Sub

#End Region

End Class
