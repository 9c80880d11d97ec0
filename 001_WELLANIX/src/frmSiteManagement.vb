' A Windows Forms editor for site address records kept in SQLite. On load it fills SiteInfo
' through cnSQLite, has a command builder produce the write commands, and binds the text boxes and
' navigator to one BindingSource. New rows and edits stay in the dataset until OK writes SiteInfo
' back. Deletes are written at once, after a confirmation when group records use the site. The
' boxes are enabled only while at least one row exists.
Option Compare Text
Imports System.Data.SQLite
Public Class frmSiteManagement

    Dim ds As New DS_SELRENO
    Dim daSite As New SQLiteDataAdapter
    Dim daRegionHD As New SQLiteDataAdapter
    ''' <summary>
    ''' The builder derives daSite's insert, update and delete commands from its SelectCommand, so
    ''' it can only supply them after that command is set on load.
    ''' </summary>
    Dim cbSite As New SQLiteCommandBuilder(daSite)
    Dim drSite As DataRow
    Dim bmb As BindingManagerBase = Me.BindingContext(ds.SiteInfo)
    Dim dvSite As DataView = ds.SiteInfo.DefaultView
    Dim bsSite As New BindingSource
    Dim bsRegionHD As New BindingSource

    Private Sub frmSiteManagement_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Load Site_Info 
        ds.Clear()
        Dim strSQL As String = "SELECT * From SiteInfo"
        daSite.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        daSite.Fill(ds.SiteInfo)
        ' These calls come after the fill because the builder reads the SelectCommand's schema to
        ' build them.
        daSite.InsertCommand = cbSite.GetInsertCommand
        daSite.DeleteCommand = cbSite.GetDeleteCommand
        daSite.UpdateCommand = cbSite.GetUpdateCommand

        strSQL = "SELECT * From RegionHD"
        daRegionHD.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)
        daRegionHD.Fill(ds.RegionHD)

        bsSite.DataSource = ds
        bsSite.DataMember = "SiteInfo"
        bnSite.BindingSource = bsSite

        txtName.DataBindings.Clear()
        txtName.DataBindings.Add("Text", bsSite, "Name")
        txtAddr1.DataBindings.Clear()
        txtAddr1.DataBindings.Add("Text", bsSite, "Address1")
        txtAddr2.DataBindings.Clear()
        txtAddr2.DataBindings.Add("Text", bsSite, "Address2")
        txtCity.DataBindings.Clear()
        txtCity.DataBindings.Add("Text", bsSite, "City")
        txtState.DataBindings.Clear()
        txtState.DataBindings.Add("Text", bsSite, "State")
        txtZipCode.DataBindings.Clear()
        txtZipCode.DataBindings.Add("Text", bsSite, "ZipCode")
        txtZipExt.DataBindings.Clear()
        txtZipExt.DataBindings.Add("Text", bsSite, "ZipExt")

        EnableControls()

    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click


        ' Commits the edit still open on the current row, so the text in the focused box reaches
        ' the table before Update writes the changed rows.
        bsSite.EndEdit()
        bsRegionHD.EndEdit()
        daSite.Update(ds.SiteInfo)

        Me.Close()

    End Sub
    Private Sub NewSite()

        'Add a new Site to the sites table
        drSite = ds.SiteInfo.NewRow
        ' Every new site starts under region 1, with empty strings rather than DBNull in its
        ' address fields.
        drSite("RegionID") = 1
        drSite("Name") = "New" & drSite("ID")
        drSite("Address1") = ""
        drSite("Address2") = ""
        drSite("City") = ""
        drSite("State") = ""
        drSite("ZipCode") = ""
        drSite("ZipExt") = ""

        ' Add the row.
        ds.SiteInfo.Rows.Add(drSite)

        EnableControls()
        ' Select the new row.a
        bsSite.MoveLast()

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()

    End Sub

    Private Sub cboSite_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub EnableControls()


        ' With no rows the boxes would bind to no record, so they are disabled until a site
        ' exists.
        txtName.Enabled = bsSite.Count > 0
        txtAddr1.Enabled = bsSite.Count > 0
        txtAddr2.Enabled = bsSite.Count > 0
        txtCity.Enabled = bsSite.Count > 0
        txtState.Enabled = bsSite.Count > 0
        txtZipCode.Enabled = bsSite.Count > 0
        txtZipExt.Enabled = bsSite.Count > 0

    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim daInfo As New SQLiteDataAdapter

        ' Exits when no site is selected, so the lookup below never indexes an empty table.
        If bsSite.Count = 0 Then Exit Sub
        daInfo.SelectCommand = New SQLiteCommand("Select SiteID From GroupHD WHERE(SiteID = @SiteID)", cnSQLite)
        daInfo.SelectCommand.Parameters.AddWithValue("@SiteID", ds.SiteInfo(bsSite.Position).Item("ID"))
        ' ExecuteScalar gives Nothing when no GroupHD row has this SiteID, so the prompt appears
        ' only for a site in use. Any answer but Yes, including Cancel, keeps the site.
        If daInfo.SelectCommand.ExecuteScalar <> Nothing Then
            If MsgBox("This will delete all Formulas\Settings" & Chr(13) & "associated with this site." & Chr(13) & "Continue?", vbYesNoCancel Or vbQuestion, "Delete Confirmation") <> MsgBoxResult.Yes Then Exit Sub
        End If
        Try
            ' A failed removal shows its message, and the write below still runs.
            bsSite.RemoveCurrent()
            EnableControls()
        Catch
            MsgBox(Err.Description)
        End Try
        bsSite.EndEdit()
        bsRegionHD.EndEdit()
        ' The delete is written to the database at once, so Cancel cannot bring the site back;
        ' other edits and new sites wait for OK.
        daSite.Update(ds.SiteInfo.Select("", "", DataViewRowState.Deleted))


    End Sub

    ' Under Mono a navigator button takes no focus, and moving to another row pulls nothing from the
    ' box being typed in; validating the boxes first stores what was typed. Runs before the
    ' navigator's own handler, which is added later.
    Private Sub NavigatorItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click, BindingNavigatorMovePreviousItem.Click,
        BindingNavigatorMoveNextItem.Click, BindingNavigatorMoveLastItem.Click
        ValidateChildren()
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        ' Stores what was typed into the current row before the new row takes the position.
        ValidateChildren()
        NewSite()

    End Sub
End Class
