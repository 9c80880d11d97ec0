Imports System.Data.SQLite
Public Class frmRegionMaint
    Dim daRegionHD As New SQLiteDataAdapter
    Dim ds As New DS_SELRENO
    Dim bsRegionHD As New BindingSource
    Dim cbRegionHD As New SQLiteCommandBuilder(daRegionHD)
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Pushes the pending txtName edit into the row, otherwise Update misses the last change.
        bsRegionHD.EndEdit()
        daRegionHD.Update(ds.RegionHD)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ' Under Mono a navigator button takes no focus, and moving to another row pulls nothing from the
    ' box being typed in; validating the boxes first stores what was typed. Runs before the
    ' navigator's own handler, which is added later.
    Private Sub NavigatorItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click, BindingNavigatorMovePreviousItem.Click,
        BindingNavigatorMoveNextItem.Click, BindingNavigatorMoveLastItem.Click, BindingNavigatorAddNewItem.Click
        ValidateChildren()
    End Sub

    Private Sub frmRegionMaint_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim SelectCMD As String = "SELECT * From RegionHD"
        daRegionHD.SelectCommand = New SQLiteCommand(SelectCMD, cnSQLite)
        daRegionHD.Fill(ds.RegionHD)
        ' Built from SelectCommand, so that must be set first; the select must return the key
        ' column.
        daRegionHD.UpdateCommand = cbRegionHD.GetUpdateCommand
        daRegionHD.InsertCommand = cbRegionHD.GetInsertCommand
        daRegionHD.DeleteCommand = cbRegionHD.GetDeleteCommand

        bsRegionHD.DataSource = ds
        bsRegionHD.DataMember = "RegionHD"
        bnRegionHD.BindingSource = bsRegionHD
        ' Mono's BindingSource.AddNew leaves the position where it was; this moves it to the new row.
        AddHandler bsRegionHD.ListChanged, Sub(o, ev) If ev.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded Then bsRegionHD.Position = ev.NewIndex
        txtName.DataBindings.Clear()
        txtName.DataBindings.Add("Text", bsRegionHD, "Name")
    End Sub
End Class
