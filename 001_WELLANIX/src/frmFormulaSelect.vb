Option Strict Off
Option Explicit On
Friend Class frmFormulaSelect
	Inherits System.Windows.Forms.Form
	
	Public InitOptions As EnumInitOptions
	Enum EnumInitOptions
		OP_Print
		OP_Open
	End Enum
	
	Public eEO As modSELRENO.EnumEditOptions 'options used to determine type of formulas to retrieve
	
	Public bytGroupID As Byte
	Public bytSiteID As Byte
	
	Public bytID As Byte
	
	Dim FormulaNames() As modSELRENO.ST_FormulaName
	
	Private Sub frmFormulaSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim strEO As String
        Dim strGroupName As String
		strEO = IIf(eEO = modSELRENO.EnumEditOptions.EO_Formulas, "Formula", "Process")
		
		strGroupName = ""
		' A form shown again starts with no pick, so Cancel does not hand back the last one.
		bytID = 0
		
		modSELRENO.GetGroupName(bytGroupID, strGroupName, False)
		
		Me.Text = "Select " & strEO & " - Group: " & strGroupName
		
		LoadFormulaList()
		
	End Sub
	
	Private Sub LoadFormulaList()
		
		Dim j As Short
		
		FormulaNames = modSELRENO.GetFormulaNamesDB(bytGroupID, eEO)
		
		' Shows entries 1 to 128; row j displays and reads FormulaNames(j + 1), so element 0 is
		' never listed. The designer's sample row goes first.
		lstSelect.Items.Clear()
		For j = 0 To conMaxFormulas - 1
			lstSelect.Items.Insert(j, j + 1 & ". " & FormulaNames(j + 1).strName)
		Next 
		
		' Preselects the first row so Select or Enter always has a row.
		lstSelect.SelectedIndex = 0
		
	End Sub
	
	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub lstSelect_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelect.DoubleClick
		
		' The number recorded is one more than the row index, so it matches the number shown in
		' the list and the FormulaNames index. Cancel leaves bytID at the 0 set in Load.
		bytID = lstSelect.SelectedIndex + 1
		
		Me.Close()
		
	End Sub
	
	Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
		lstSelect_DoubleClick(lstSelect, New System.EventArgs())
	End Sub
	
	Private Sub lstSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelect.SelectedIndexChanged
		
	End Sub
End Class
