' Lets the user pick a machine from the SQLite Machine table and returns the choice in the public
' strAmsNetID field. Load reads every machine sorted by NetID and lists each one, keyed by its
' AmsNetID. OK or a double click copies the focused row's key and closes the form, while Cancel
' closes it with strAmsNetID still empty.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SQLite

Friend Class frmMachineSelect
    Inherits System.Windows.Forms.Form

    Dim mItem As ListViewItem
    dim daMachines As New SQLiteDataAdapter
    Dim dtMachine As New DataTable
    Public strAmsNetID As String
    Public bytSiteID As Byte

    Private Sub frmMachineSelect_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strSearch As String

        ' Fill adds to existing rows, so clearing stops a repeat load from listing machines twice.
        dtMachine.Clear()
        strSearch = "SELECT AmsNetID, Name, NetID From Machine Order BY NetID "

        daMachines.SelectCommand = New SQLiteCommand(strSearch, cnSQLite)
        daMachines.Fill(dtMachine)

        ' Reset so closing without choosing leaves no earlier selection behind.
        strAmsNetID = ""

        lvwMachines.View = View.Details
        lvwMachines.Columns.Clear()
        lvwMachines.FullRowSelect = True

        lvwMachines.Columns.Add("", "NetID", 75)
        lvwMachines.Columns.Add("", "Name", 150)
        lvwMachines.Items.Clear()

        For Each drMachine As DataRow In dtMachine.Rows
            AddListItem(mItem, drMachine)
        Next
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' With no focused row nothing happens and the form stays open.
        If lvwMachines.Items.Count > 0 AndAlso lvwMachines.FocusedItem IsNot Nothing Then
            strAmsNetID = lvwMachines.FocusedItem.Name
            Me.Close()
        End If
    End Sub

    Private Sub AddListItem(ByRef xItem As ListViewItem, ByRef xRec As DataRow)
        ' The item key is AmsNetID and its text is NetID, so cmdOK_Click reads AmsNetID back from
        ' Name.
        xItem = lvwMachines.Items.Add(xRec!AmsNetID, xRec!NetID, "")
        xItem.SubItems.Add(xRec!Name)
    End Sub

    Private Sub lvwMachines_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvwMachines.DoubleClick
        ' Double clicking runs the same check and close as OK.
        cmdOK_Click(cmdOK, New System.EventArgs())
    End Sub
End Class
