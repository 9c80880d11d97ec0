' Keeps the Machine table for this form: the whole table is loaded into a DataTable keyed by
' AmsNetID, shown in a list view ordered by NetID, and edited in memory through add, rename,
' delete and a USB file sync. Every edit works on dtMachines and then calls ShowMachines to
' rebuild the list from the default view. Nothing reaches the database until OK runs the adapter's
' Update, whose insert, update and delete commands the command builder derives in Load. Cancel
' closes without that call.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Imports System.IO

Friend Class frmMachineMngr
	Inherits System.Windows.Forms.Form
	Dim daMachines As New SQLiteDataAdapter
	''' <summary>
	''' The builder generates its commands from daMachines.SelectCommand, so that command must be
	''' set before any Get call.
	''' </summary>
	Dim cbMachines As New SQLiteCommandBuilder(daMachines)
	Dim dtMachines As New DataTable
	''' <summary>
	''' The default view is bound to the same table, so row changes show up through it without
	''' refilling.
	''' </summary>
	Dim dvMachines As DataView = dtMachines.DefaultView
	Dim mItem As ListViewItem
	Public bytSiteID As Byte
	
	Private Sub frmMachineMngr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim sql As String
		
		sql = "SELECT Machine.AmsNetID, Machine.NetID, Machine.Name, Machine.SiteID FROM Machine"
		
		dtMachines.Clear()
        daMachines.SelectCommand = New SQLiteCommand(sql, cnSQLite)
        daMachines.Fill(dtMachines)
		'Add command objects to data adapter
		daMachines.InsertCommand = cbMachines.GetInsertCommand
		daMachines.DeleteCommand = cbMachines.GetDeleteCommand
		daMachines.UpdateCommand = cbMachines.GetUpdateCommand
		''Set primary key
		dtMachines.PrimaryKey = New DataColumn() {dtMachines.Columns("AmsNetID")}
		lvwMachines.View = System.Windows.Forms.View.Details
		lvwMachines.Columns.Clear()
		lvwMachines.FullRowSelect = True
		' Create columns for the items and subitems.
		lvwMachines.Columns.Add("NetID", 75)
		lvwMachines.Columns.Add("Address", 160)
        lvwMachines.Columns.Add("Name", 150)
		
		ShowMachines()
	End Sub
	
	
	Private Sub cmdRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRename.Click
		Dim dr As DataRow
		
		If lvwMachines.FocusedItem Is Nothing Then Exit Sub
		' The list item's Name holds the row's AmsNetID, set as the item key in AddListItem.
		dr = dtMachines.Rows.Find(lvwMachines.FocusedItem.Name)
		If Not dr Is Nothing Then
			''Ask for new machine name
			frmInputName.lblDesc.Text = "Enter New Machine Name"
			frmInputName.txtName.Text = ""
			frmInputName.Text = "Machine Rename"
			frmInputName.txtName.MaxLength = conMachineNameLen
			frmInputName.ShowDialog()
			''Test for ESC as return from dialogue box
			If Len(frmInputName.strName) > 0 Then
                ' Only the in-memory row changes here; it is written when OK calls Update.
                dr.Item("Name") = frmInputName.strName
				ShowMachines()
			End If
		End If
	End Sub
	
	Private Sub cmdSyncUSB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSyncUSB.Click
		If Len(My.Settings.USB_Drive) > 0 Then
			SyncUSB_AmsNetID()
		Else
			MsgBox("USB Drive Letter Invalid," & Chr(13) & "Check location in Setups>Preferences", MsgBoxStyle.Critical, "USB Sync AmsNetID")
		End If
	End Sub
	
	Private Sub ShowMachines()
		Dim intIndex As Integer
		Dim dr As DataRow
		
		lvwMachines.Items.Clear()
		' Rows added by hand get NetID 0, so they sort ahead of synced slots 1 and up.
		dvMachines.Sort = "NetID"
		If dvMachines.Count > 0 Then
			For intIndex = 0 To dvMachines.Count - 1
				dr = dvMachines.Item(intIndex).Row
                ' mItem is only a holder for the item AddListItem creates.
                Call AddListItem(mItem, dr)
			Next intIndex
		End If
        If lvwMachines.Items.Count > 0 Then
            cmdRename.Enabled = True
        Else
            ' Rename needs a focused item, so it is disabled while the list is empty.
            cmdRename.Enabled = False
        End If
    End Sub

    Private Sub AddListItem(ByRef xItem As ListViewItem, ByRef xRec As DataRow)
        ' Deleted rows stay in the table until Update, so they are skipped here rather than shown.
        If Not xRec.RowState = DataRowState.Deleted Then
            ' The first argument is the item key (its Name), the second the NetID column text.
            xItem = lvwMachines.Items.Add(xRec("AmsNetID"), xRec("NetID"), "")
            xItem.SubItems.Add(xRec("AmsNetId"))
            xItem.SubItems.Add(xRec("Name"))
        End If
    End Sub

    Public Sub SyncUSB_AmsNetID()
        Dim sNetID(conMaxNodes) As String, LineData As Object, sName As Object, strMsgTitle As String, strName As String
        Dim bIndex As Short, strFileName As String, strMsg As String
        Dim dr As DataRow
        strMsgTitle = ""

        strFileName = My.Settings.USB_Drive & "\Ixbemex\"
        ' The CSV name comes from the running program's file name: for "abc_wm123.exe" the fourth
        ' character is "_", so five characters from the fifth give "wm123"; otherwise five are
        ' taken from the fourth. Either way "ani.csv" is appended, giving "wm123ani.csv".
        If Mid(Path.GetFileName(Environment.GetCommandLineArgs(0)), 4, 1) = "_" Then
            strFileName = strFileName & Mid(Path.GetFileName(Environment.GetCommandLineArgs(0)), 5, 5)
        Else
            strFileName = strFileName & Mid(Path.GetFileName(Environment.GetCommandLineArgs(0)), 4, 5)
        End If
        strFileName = strFileName & "ani.csv"
        On Error GoTo FileOpenError
        FileOpen(1, strFileName, OpenMode.Input)
        ' Only the open is trapped; errors after this point are not sent to FileOpenError.
        On Error GoTo 0
        If My.Settings.NetID > 0 Then
            ' Line n of the file is the address for NetID slot n, read until end of file or slot
            ' conMaxNodes.
            For bIndex = 0 To conMaxNodes
                If EOF(1) Then Exit For
                LineData = LineInput(1)
                ' The slot matching this PC's NetID always takes the reserved address whatever the
                ' file says, and the same address on any other line is blanked so it is held by
                ' one slot only.
                If bIndex = My.Settings.NetID Then
                    sNetID(bIndex) = "192.9.200.155.1.1" 'Computer AmsNetId. Reserved in TwinCAT for WM
                    sName = "Wash Mngr. (PC)"
                Else
                    If LineData = "192.9.200.155.1.1" Then
                        sNetID(bIndex) = ""
                        sName = ""
                    Else
                        sNetID(bIndex) = LineData
                        sName = "Machine " & CStr(bIndex)
                    End If
                End If
                ' An empty address finds only a row whose key is empty, and such a row is deleted
                ' below.
                dr = dtMachines.Rows.Find(sNetID(bIndex))
                If Not dr Is Nothing Then
                    If Len(sNetID(bIndex)) > 0 Then
                        'Machine changed stored in new NetID location
                        dr("AmsNetID") = sNetID(bIndex)
                        dr("NetID") = bIndex
                        ' A name already set by the user is kept; only an empty or null name gets
                        ' the default.
                        If IsDBNull(dr("Name")) OrElse dr("Name") = "" Then
                            dr("Name") = sName
                        End If
                        dr("SiteID") = bytSiteID
                    Else
                        dr.Delete()
                    End If
                Else
                    If Len(sNetID(bIndex)) > 0 Then
                        'Machine AMS Net Id added to end 
                        dr = dtMachines.NewRow
                        dr("AmsNetID") = sNetID(bIndex)
                        dr("NetID") = bIndex
                        dr("Name") = sName
                        dr("SiteID") = bytSiteID
                        dtMachines.Rows.Add(dr)
                    End If
                End If
                'Note, For bIndex Loop does not check line count or data fields used
            Next
            ' The file is rewritten with one line per slot, so the reserved address lands on this
            ' PC's line and duplicates elsewhere become blank lines.
            FileClose()
            '''Write Machine_Ani.csv in USB
            FileOpen(1, strFileName, OpenMode.Output)
            For bIndex = 0 To conMaxNodes
                PrintLine(1, sNetID(bIndex))
            Next
            FileClose()
            ShowMachines()
        Else
            FileClose()
            strMsg = "Net ID Not Valid," & Chr(13) & "Set Net ID in Setups>Preferences"
            MsgBox(strMsg, MsgBoxStyle.Critical, strMsgTitle)
            Exit Sub
        End If
        Exit Sub

FileOpenError:
        strMsgTitle = "Ams NetID File Open Fault"
        ' 53, 55 and 76 each get a message pointing at the cause; any other number gets a general
        ' one.
        Select Case Err.Number
            Case 53
                strMsg = "File: " & strFileName & " Does Not Exist," & Chr(13) & "Check location in Setups>Preferences"
                MsgBox(strMsg, MsgBoxStyle.Critical, strMsgTitle)
            Case 55
                strMsg = "File: " & strFileName & " Already Open," & Chr(13) & "Try again later"
                MsgBox(strMsg, MsgBoxStyle.Critical, strMsgTitle)
                ' Like every other error, this leaves the sync without reading.
            Case 76
                strMsg = "Location: " & strFileName & " Invalid," & Chr(13) & "Check location in Setups>Preferences"
                MsgBox(strMsg, MsgBoxStyle.Critical, strMsgTitle)
            Case Else
                strMsg = "File: " & strFileName & " Can't be Opened"
                MsgBox(strMsg, MsgBoxStyle.Critical, strMsgTitle)
        End Select
        Exit Sub
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Try
            ' Update runs the insert, update and delete commands for each changed row, and
            ' AcceptChanges then marks the table as matching the database.
            daMachines.Update(dtMachines)
            dtMachines.AcceptChanges()
        Catch ex As Exception
            MsgBox(Err.Description)
            ' The form stays open with the edits, to be corrected or cancelled.
            Exit Sub
        End Try
        'Close the form
        Me.Close()
    End Sub
	
	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		' Changes in dtMachines are not written, as Update is never called on this path.
		Me.Close()
	End Sub
	
	Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim dr As DataRow

        ' The row is built before the dialogs; if either is cancelled it is never added and is
        ' discarded.
        dr = dtMachines.NewRow
        ''Ask for new machine IP
        frmInputName.lblDesc.Text = "Enter Host Name or IP Address"
        frmInputName.txtName.Text = ""
        frmInputName.Text = "New Machine ID"
        frmInputName.txtName.MaxLength = conAmsNetID_Len
        frmInputName.ShowDialog()
        ''Test for ESC as return from dialogue box
        If Len(frmInputName.strName) > 0 Then
            dr("AmsNetID") = frmInputName.strName
            ''Ask for new machine name
            frmInputName.lblDesc.Text = "Enter New Machine Name"
            frmInputName.txtName.Text = ""
            frmInputName.Text = "Machine Name"
            frmInputName.txtName.MaxLength = conMachineNameLen
            frmInputName.ShowDialog()
            ''Test for ESC as return from dialogue box
            If Len(frmInputName.strName) > 0 Then
                dr("Name") = frmInputName.strName
                ' NetID 0 marks a machine added by hand rather than one synced from the USB file.
                dr("NetID") = 0
                dr("SiteID") = bytSiteID
                ' An address already listed is refused with the message, and the list is left as it was.
                Try
                    dtMachines.Rows.Add(dr)
                Catch ex As Exception
                    MsgBox(Err.Description)
                End Try
                ShowMachines()
            End If
        End If
    End Sub
	
	Private Sub lvwMachines_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwMachines.KeyDown
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Delete
                ' The Delete key runs the same code as the Delete button, which ignores both
                ' arguments.
                CmdDelete_Click(Nothing, Nothing)
		End Select
	End Sub
	
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim dr As DataRow

        If lvwMachines.FocusedItem Is Nothing Then Exit Sub
        dr = dtMachines.Rows.Find(lvwMachines.FocusedItem.Name)
        If Not dr Is Nothing Then
            ' Delete only marks the row; the database delete is sent by Update on OK.
            dr.Delete()
        End If
        ShowMachines()
    End Sub
End Class
