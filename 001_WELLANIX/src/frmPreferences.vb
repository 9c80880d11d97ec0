' Lets the user pick a site, a machine group and a machine from the SQLite database, along with a
' NetID, a drive and a database location, and stores these choices in My.Settings. On load, the
' site, group, group-detail and machine tables are filled into one typed dataset. The site combo
' drives the group combo through a binding relation, and each group change rebuilds the machine
' list. The bolLoaded flag stops machine rebuilding until the saved site and group have been
' restored. Option Compare Text makes every string comparison here case-insensitive, including the
' database path check.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SQLite

Friend Class frmPreferences
    Inherits System.Windows.Forms.Form
    Dim ds As New DS_SELRENO

    ''' <summary>
    ''' Because each variable is declared As New, each adapter is a separate instance, and all of
    ''' them fill the shared dataset ds.
    ''' </summary>
    Dim daGroupHD, daSite, daGroupDT, daMachine As New SQLiteDataAdapter
    ''' <summary>
    ''' bsGroup is chained to bsSite, so the group list follows the current site.
    ''' </summary>
    Dim bsSite, bsGroup As New BindingSource
    Dim strMachineID As String = ""

    Dim mItem As Object
    '---------------------------------------------------------------------------------------
	' Procedure : cmdOK_Click
	' Purpose   : Stores the changes made by the user.
	'---------------------------------------------------------------------------------------
	'
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Settings are written only here, so Cancel or closing the form discards every change
        ' except a database path change, which saves itself.
        My.Settings.USB_Drive = cboDrive.SelectedValue
        My.Settings.NetID = txtNetID.Text
        ' A site or group is stored only when its value passes the non-negative check; otherwise
        ' the previous setting is kept.
        If cboGroup.SelectedValue >= 0 Then My.Settings.SelectedGroup = cboGroup.SelectedValue
        If cboSite.SelectedValue >= 0 Then My.Settings.SelectedSite = cboSite.SelectedValue
        ' An empty machine selection leaves the stored machine unchanged.
        If Len(cboMachine.SelectedValue) > 0 Then My.Settings.SelectedMachine = cboMachine.SelectedValue
        My.Settings.Save()
        Me.Close()
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : frmPreferences_Load
    ' Purpose   : Initializes the form.
    '---------------------------------------------------------------------------------------
    '
    Private bolLoaded As Boolean
    ''' <summary>
    ''' Holds only AmsNetID and Name for the machines of the selected group, and is the data source
    ''' of cboMachine.
    ''' </summary>
    Private dtMachine As New DataTable
    Private Sub frmPreferences_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Binding and restoring selections below raises combo events, and this flag makes
        ' UpdateMachine_cbo ignore them until the form is ready.
        bolLoaded = False

        txtNetID.Text = My.Settings.NetID
        ' Runs the validation handler directly so that a stored NetID that is not numeric shows as
        ' "0".
        txtNetID_Validating(txtNetID, New System.ComponentModel.CancelEventArgs(False))

        ds.Clear()
        daSite.SelectCommand = New SQLiteCommand("SELECT * FROM SiteInfo ORDER BY Name", cnSQLite)
        daSite.Fill(ds.SiteInfo)

        daGroupHD.SelectCommand = New SQLiteCommand("SELECT * FROM GroupHD ORDER BY Name", cnSQLite)
        daGroupHD.Fill(ds.GroupHD)

        daGroupDT.SelectCommand = New SQLiteCommand("Select * FROM GroupDT", cnSQLite)
        daGroupDT.Fill(ds.GroupDT)

        daMachine.SelectCommand = New SQLiteCommand("SELECT AmsNetID, SiteID, NetID, NAME FROM Machine ORDER BY Name", cnSQLite)
        daMachine.Fill(ds.Machine)

        ' The columns are added once per form instance because Load runs only once for each
        ' instance.
        dtMachine.Columns.Add("AmsNetID", System.Type.GetType("System.String"))
        dtMachine.Columns.Add("Name", System.Type.GetType("System.String"))

        bsSite.DataSource = ds
        bsSite.DataMember = "SiteInfo"
        cboSite.DataSource = bsSite
        cboSite.DisplayMember = "Name"
        cboSite.ValueMember = "ID"

        bsGroup.DataSource = bsSite
        ' Binding through this relation name limits the groups to the children of the selected
        ' site.
        bsGroup.DataMember = "SiteInfo_GroupHD"
        cboGroup.DataSource = bsGroup
        cboGroup.DisplayMember = "Name"
        cboGroup.ValueMember = "ID"


        ' Drive strings have the form "C:\", so a saved value only matches an entry written in the
        ' same form.
        cboDrive.DataSource = System.IO.Directory.GetLogicalDrives()
        If Len(My.Settings.USB_Drive) > 0 Then cboDrive.SelectedItem = My.Settings.USB_Drive

        If My.Settings.SelectedSite > 0 Then cboSite.SelectedValue = My.Settings.SelectedSite
        If My.Settings.SelectedGroup > 0 Then cboGroup.SelectedValue = My.Settings.SelectedGroup


        ' The flag is set after the site and group are restored, so the machine list is built once
        ' for the final group, and the saved machine can then be selected from it.
        bolLoaded = True
        UpdateMachine_cbo()

        If Len(My.Settings.SelectedMachine) > 0 Then cboMachine.SelectedValue = My.Settings.SelectedMachine

        If Len(My.Settings.DB_Loc) > 0 Then tbDB_Loc.Text = My.Settings.DB_Loc

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : txtNetID_Validating
    ' Purpose   : Ensures that the NetID is numeric
    '---------------------------------------------------------------------------------------
    '
    Private Sub txtNetID_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNetID.Validating
        ' Leaving the box is never blocked; invalid text becomes "0".
        If Not F_InputValid(E_InputTypes.IT_Numeric, txtNetID.Text) = True Then
            txtNetID.Text = "0"
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : cmdCancel_Click
    ' Purpose   : Exits the form without saving any changes
    '---------------------------------------------------------------------------------------
    '
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cboSite_DataSourceChanged(sender As Object, e As EventArgs) Handles cboSite.DataSourceChanged

    End Sub

    Private Sub cboSite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSite.SelectedIndexChanged
    End Sub

    Private Sub cboGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGroup.SelectedIndexChanged
        UpdateMachine_cbo()
    End Sub

    Private Sub cboGroup_ValueMemberChanged(sender As Object, e As EventArgs) Handles cboGroup.ValueMemberChanged
        UpdateMachine_cbo()
    End Sub

    Private Sub UpdateMachine_cbo()
        If bolLoaded Then

            Dim rowGroupHD As DataRow
            Dim rowGroupDT As DataRow
            Dim rowMachine As DataRow

            Dim relGroupDT As DataRelation = ds.GroupHD.ChildRelations("GroupHD_GroupDT")
            Dim relMachine As DataRelation = ds.Machine.ChildRelations("Machine_GroupDT")

            ' Find looks up the row by the selected group ID; with no group selected it returns
            ' Nothing, and the machine table stays cleared.
            rowGroupHD = ds.GroupHD.Rows.Find(cboGroup.SelectedValue)

            ' cboMachine stays bound to this same table object, so clearing it also empties the
            ' list when the new group has no detail rows.
            dtMachine.Clear()
            If (rowGroupHD IsNot Nothing) Then
                Try
                    For Each rowGroupDT In rowGroupHD.GetChildRows(relGroupDT)
                        Dim rowTempMachine As DataRow = dtMachine.NewRow()
                        ' Each GroupDT row points to its machine through the parent relation; a
                        ' detail row with no matching machine is skipped.
                        rowMachine = rowGroupDT.GetParentRow(relMachine)

                        If rowTempMachine IsNot Nothing And rowMachine IsNot Nothing Then
                            rowTempMachine("AmsNetID") = rowMachine("AmsNetID")
                            rowTempMachine("Name") = rowMachine("Name")
                            dtMachine.Rows.Add(rowTempMachine)
                        End If
                        cboMachine.DataSource = dtMachine
                        cboMachine.DisplayMember = "Name"
                        cboMachine.ValueMember = "AmsNetID"

                    Next
                Catch ex As Exception
                    ' rowGroupDT stays Nothing until the first loop pass, so an error raised
                    ' before any detail row is read produces no message.
                    If rowGroupDT IsNot Nothing Then
                        MsgBox(ex.Message)
                    End If
                End Try
            End If
        End If
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' For "C:\Data\sel.db", the last slash is at index 7, so "C:\Data" is passed to FindDB;
        ' text with no slash passes "".
        Dim intSlash As Integer = tbDB_Loc.Text.LastIndexOf("\")
        Dim strLocNew As String = FindDB(If(intSlash >= 0, tbDB_Loc.Text.Substring(0, intSlash), ""))
        ' An empty result leaves the path box and the settings untouched.
        If Len(strLocNew) > 0 Then
            tbDB_Loc.Text = strLocNew
            CheckDB_Location()
        End If
        End Sub

    Private Sub tbDB_Loc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tbDB_Loc.Validating
        ' Runs whenever the path box loses focus, so an edited path is confirmed straight away and
        ' not when OK is clicked.
        CheckDB_Location()
    End Sub

    Private Sub CheckDB_Location()
        ' The comparison ignores case, so "c:\db\x.db" and "C:\DB\X.DB" count as unchanged.
        If tbDB_Loc.Text <> My.Settings.DB_Loc Then
            ' If the user answers No, the text still differs from the setting, and the question
            ' comes back on the next validation or browse.
            If MsgBox("This will close the application. Continue?", MsgBoxStyle.YesNo, "Change Database") = MsgBoxResult.Yes Then
                My.Settings.DB_Loc = tbDB_Loc.Text
                My.Settings.Save()
                ' The new path is saved before the menu form closes, and End then stops the whole
                ' process, so the database is only opened again on the next start.
                frmMenu.Close()
                End
            End If
        End If
    End Sub
End Class
