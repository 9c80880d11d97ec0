' Lets the user manage the machine groups of one site, with a combo box of group headers and a
' list of the machines in the selected group, plus commands to create, rename and delete groups
' and to add or remove machines. Every edit goes only into the in-memory dataset, and UpdateForm
' rebuilds the list and button states after each one. OK writes GroupHD and then GroupDT back
' through command-builder commands, then loads XML defaults for any group with no ParamFC rows.
' bytSiteID must be set before the form loads because it filters the headers shown.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Friend Class frmGroupMngr
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Receives the item last created by AddListItem, which takes it ByRef.
	''' </summary>
	Private mItem As ListViewItem
	Private daGroupDT As New SQLiteDataAdapter
	Private daGroupHD As New SQLiteDataAdapter
	Private daMachine As New SQLiteDataAdapter
	Private ds As New DS_SELRENO
	Private drMachine, drGroupHD, drGroupDT As DataRow
	''' <summary>
	''' The builders derive their SQL from each adapter's select command, so the Get calls only work
	''' after Load has set those commands.
	''' </summary>
	Private cbGroupHD As New SQLiteCommandBuilder(daGroupHD)
	Private cbGroupDT As New SQLiteCommandBuilder(daGroupDT)
	''' <summary>
	''' Filters the header view, is stamped on new groups and is passed on to the machine picker.
	''' </summary>
	Public bytSiteID As Byte
	''' <summary>
	''' Binding manager for GroupHD; cmdOK calls EndCurrentEdit on it so a pending edit in a bound
	''' control is committed before saving.
	''' </summary>
	Private bmb As BindingManagerBase = BindingContext(ds.GroupHD)
    Private daNonQuerry As New SQLiteDataAdapter
    Private FormLoaded As Boolean

	Private Sub frmGroupMngr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		frmMenu.status.Text = "Loading Group Headers from Database"
		frmMenu.Update()
		' ds lives as long as the form object, so rows from an earlier showing are cleared before
		' refilling.
		ds.Clear()
		' Keying GroupDT by ID lets cmdRemoveMachine find a detail row from the ID kept in the
		' hidden list column.
		ds.GroupDT.PrimaryKey = New DataColumn() {ds.GroupDT.IDColumn}
		Dim strSQL As String = "SELECT * FROM GroupHD"

		' Create the command object.
		daGroupHD.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

		' Fill the GroupHD table in the DataSet with data.
		daGroupHD.Fill(ds.GroupHD)


		' With bytSiteID 3 the filter reads "SiteID = 3"; the combo is bound to the table and so
		' shows this filtered view.
		ds.GroupHD.DefaultView.RowFilter = "SiteID = " & bytSiteID

		daGroupHD.InsertCommand = cbGroupHD.GetInsertCommand()
		daGroupHD.DeleteCommand = cbGroupHD.GetDeleteCommand()
		daGroupHD.UpdateCommand = cbGroupHD.GetUpdateCommand()


		frmMenu.status.Text = "Loading Group Detail from Database"
		frmMenu.Update()

		strSQL = "SELECT * FROM GroupDT"

		' Create the command object.
		daGroupDT.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

		' Fill the GroupDT table in the DataSet with data.
		daGroupDT.Fill(ds.GroupDT)
		' Only insert and delete commands are taken for details, because rows here are only added
		' or removed.
		daGroupDT.DeleteCommand = cbGroupDT.GetDeleteCommand()
		daGroupDT.InsertCommand = cbGroupDT.GetInsertCommand()

		frmMenu.status.Text = "Loading Machine Information from Database"
		frmMenu.Update()

		' NetID and NAME are shown in the list; AmsNetID is what new detail rows store.
		strSQL = "SELECT AmsNetID, SiteID, NetID, NAME FROM Machine"

		' Create the command object.
		daMachine.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

		' Fill the Machine table in the DataSet with data.
		daMachine.Fill(ds.Machine)

		With lvwMachines
			.View = View.Details
			.Columns.Clear()
			.FullRowSelect = True
			.Columns.Add("NetID", 75)
			.Columns.Add("Name", 150)
			' Zero-width column carries the GroupDT row ID, not meant to be seen.
			.Columns.Add("ID", 0)
		End With
		
		' Binding can raise SelectedValueChanged before ValueMember is set, which is why
		' UpdateForm checks ValueMember first.
		cboGroup.DataSource = ds.GroupHD
		cboGroup.DisplayMember = "Name"
		cboGroup.ValueMember = "ID"
		cboGroup.Update()
		' Fills the list for whichever group the binding selected first.
		UpdateForm()
		MenuReady()
        FormLoaded = True
	End Sub

	Private Sub cmdAddMachine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddMachine.Click
        If cboGroup.SelectedIndex >= 0 Then
            frmMachineSelect.bytSiteID = bytSiteID
            frmMachineSelect.ShowDialog()

            ' An empty ID means the picker was closed without a choice.
            If frmMachineSelect.strAmsNetID <> "" Then
                drGroupDT = ds.GroupDT.NewRow
                drGroupDT.Item("GroupID") = cboGroup.SelectedValue
                drGroupDT.Item("AmsNetID") = frmMachineSelect.strAmsNetID
                Try
                    ' If the new row breaks a dataset constraint, the message is shown and the row
                    ' is not added.
                    ds.Tables("GroupDT").Rows.Add(drGroupDT)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                UpdateForm()
            End If
        End If

    End Sub

	Private Sub cmdDeleteGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteGroup.Click

        If (MsgBox("This will delete all formulas" & vbCr & "associated with this group." & vbCr & "Continue?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Delete Confirmation") = MsgBoxResult.Yes) Then
            If cboGroup.SelectedIndex >= 0 Then
				drGroupHD = ds.GroupHD.Rows.Find(cboGroup.SelectedValue)
				' Marks the row Deleted, which drops it from the filtered view; the database row
				' goes only when OK saves.
				drGroupHD.Delete()
				cboGroup.Update()
				UpdateForm()
			End If
		End If
	End Sub

	Private Sub cmdNewGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewGroup.Click
		' The row is made before asking for a name, and is simply dropped if no name comes back.
		drGroupHD = ds.GroupHD.NewRow
		frmInputName.lblDesc.Text = "Enter New Group Name"
		frmInputName.txtName.Text = ""
		frmInputName.Text = "New Group Name"
		frmInputName.ShowDialog()
		If Len(frmInputName.strName) > 0 Then
			drGroupHD.Item("Name") = frmInputName.strName
            drGroupHD.Item("Metric") = False
            drGroupHD.Item("SiteID") = bytSiteID
            drGroupHD.Item("MachineType") = 0
            ds.Tables("GroupHD").Rows.Add(drGroupHD)
            ' Selects the new group by the ID its row holds once added, which also refreshes the
            ' list.
            cboGroup.SelectedValue = drGroupHD.Item("ID")
            UpdateForm()
        End If
        ' Disposing the default instance means the next use gets a fresh dialog.
        frmInputName.Dispose()
    End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		bmb.EndCurrentEdit()
		UpdateForm()
        ' Headers are written before details.
        daGroupHD.Update(ds.Tables("GroupHD"))
        daGroupDT.Update(ds.Tables("GroupDT"))
        ' Marks every row unchanged so the saved edits are not sent again.
        ds.AcceptChanges()

        'Update FC paramteres if there are no entries already
        Dim strXferInfo As String
        Dim daTempFCparam As New SQLiteDataAdapter
        ' Walks the whole GroupHD table, not just this site's view, so groups of every site are
        ' checked.
        For Each drGroupHD In ds.GroupHD
            'Check to see if there is anything
            daTempFCparam.SelectCommand = New SQLiteCommand("SELECT GroupID FROM ParamFC WHERE (GroupID = @GroupID)", cnSQLite)
            daTempFCparam.SelectCommand.Parameters.AddWithValue("@GroupID", drGroupHD.Item("ID"))
            ' ExecuteScalar gives Nothing when no ParamFC row exists for the group, and only then
            ' are defaults read from XML in the startup folder.
            If daTempFCparam.SelectCommand.ExecuteScalar = Nothing Then
                GetFC_ParamFromXML(drGroupHD.Item("ID"), strXferInfo, Application.StartupPath)
            End If
        Next
        Me.Close()

    End Sub

    Private Sub cmdRemoveMachine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemoveMachine.Click
        If lvwMachines.FocusedItem Is Nothing Then Exit Sub
        ' The hidden third column holds the GroupDT ID, which Find matches against the key set in
        ' Load.
        drGroupDT = ds.Tables("GroupDT").Rows.Find(lvwMachines.FocusedItem.SubItems(2).Text)
        If Not drGroupDT Is Nothing Then
            drGroupDT.Delete()
            UpdateForm()
        End If
    End Sub

	Private Sub cmdRenameGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRenameGroup.Click
		If cboGroup.SelectedIndex >= 0 Then
			frmInputName.lblDesc.Text = "Enter New Group Name"
			frmInputName.txtName.Text = cboGroup.Text
			frmInputName.Text = "Group Rename"
			frmInputName.ShowDialog()

			If Len(frmInputName.strName) > 0 Then
				' Only the cached row changes; the name reaches the database when OK saves.
				ds.GroupHD.Rows.Find(cboGroup.SelectedValue).Item("Name") = frmInputName.strName
                UpdateForm()
            End If
        End If
    End Sub

	Private Sub UpdateForm()
		Dim drGroupDT As DataRow
		Dim drMachine As DataRow
		Dim parChildMachGp As DataRelation
		Dim parChildGpDT As DataRelation
		Dim drGroupHD As DataRow
		Dim chldrows() As DataRow
		Dim i As Integer

		' Skips work while the combo binding is still being set up.
		If cboGroup.ValueMember = "ID" Then
			' Under late binding a missing selection compares as 0, so the commands are disabled
			' and the list is left as it is.
			If cboGroup.SelectedValue <= 0 Then
				cmdAddMachine.Enabled = False
				cmdRemoveMachine.Enabled = False
				cmdDeleteGroup.Enabled = False
				cmdRenameGroup.Enabled = False
				Exit Sub
			End If
			lvwMachines.Items.Clear()

			'Get the Group ID for the currently selected record
            parChildGpDT = ds.GroupHD.ChildRelations("GroupHD_GroupDT")
			parChildMachGp = ds.Machine.ChildRelations("Machine_GroupDT")

			drGroupHD = ds.GroupHD.Rows.Find(cboGroup.SelectedValue)

			' Detail rows of the group come through the GroupHD_GroupDT relation; each one's
			' machine is its parent through Machine_GroupDT.
			chldrows = drGroupHD.GetChildRows(parChildGpDT)

			For i = 0 To chldrows.Length - 1
				drGroupDT = chldrows(i)
				'Add the machines in the machine group to the list box
				drMachine = drGroupDT.GetParentRow(parChildMachGp)
				' Detail rows whose machine is not in the Machine table are left out of the list.
				If Not drMachine Is Nothing Then
					AddListItem(mItem, drMachine, drGroupDT.Item("ID"))
				End If
			Next i

			cmdDeleteGroup.Enabled = True
			cmdRenameGroup.Enabled = True
			cmdAddMachine.Enabled = True
			If lvwMachines.Items.Count <= 0 Then
				cmdRemoveMachine.Enabled = False
			Else
				cmdRemoveMachine.Enabled = True
			End If
			' MachineType is used directly as the combo index; setting it fires
			' cboMachineType_SelectedIndexChanged, which writes the same value back.
			cboMachineType.SelectedIndex = drGroupHD.Item("MachineType")
		End If
	End Sub

    Private Sub AddListItem(ByRef xItem As ListViewItem, ByRef xRec As DataRow, ByVal ID As Integer)
        ' Item key is AmsNetID, item text NetID, then Name and the detail ID, matching the column
        ' order set in Load.
        xItem = lvwMachines.Items.Add(xRec.Item("AmsNetID"), xRec.Item("NetID"), "")
        xItem.SubItems.Add(xRec.Item("Name"))
        xItem.SubItems.Add(ID)
    End Sub


    Private Sub cboGroup_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroup.SelectedValueChanged
        ' Runs during binding as well as on user choice, hence UpdateForm's guards.
        UpdateForm()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes without calling the adapters, so unsaved edits are never written; Load clears
        ' them on the next showing.
        Me.Close()

    End Sub

    Private Sub cboMachineType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMachineType.SelectedIndexChanged
        ' The index is stored as it stands: Side Loader 0, Open Pocket 1, VOC 2. With no group
        ' selected there is no row to take it.
        If cboGroup.SelectedIndex >= 0 Then
            ' The index is written into the selected header row and saved with it on OK.
            ds.GroupHD.Rows.Find(cboGroup.SelectedValue).Item("MachineType") = cboMachineType.SelectedIndex
        End If
    End Sub


End Class
