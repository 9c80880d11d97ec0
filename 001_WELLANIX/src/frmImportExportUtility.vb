''' <summary>
''' Runs a formula import from the USB drive for one group after the user confirms, and shows the
''' import's result text when it finishes. Both Load and the Begin click resolve bytGroupID from
''' bytSiteID through GetGroupID, so each import uses a freshly looked-up group. If the lookup fails
''' on Load, the form closes; if it fails on Begin, nothing happens. An empty USB_Drive setting
''' stops the import and shows an error instead.
''' </summary>
Public Class frmImportExportUtility

    Public bytSiteID As Byte
    Private bytGroupID As Byte
    Private strXferInfo As String
    Private strXferCaption As String

    Private Sub CmdBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBegin.Click

        If Not GetGroupID(bytSiteID, bytGroupID, Me.Text, False) Then Exit Sub

        frmMenu.status.Text = "Begin Import"
        ' Cleared before each import so the message box shows only this run's result text.
        strXferInfo = ""

        strXferCaption = "Import From USB"
        If Len(My.Settings.USB_Drive) > 0 Then
            If MsgBox("This will over-write existing information in LaundryComm Database" & Chr(13) & "Continue?", MsgBoxStyle.YesNo, "Confirm Download") = MsgBoxResult.Yes Then
                USB_ImportG1Formulas(bytGroupID, strXferInfo)
                frmMenu.status.Text = "Ready"
                MsgBox(strXferInfo, MsgBoxStyle.OkOnly, strXferCaption)
                ' Returns the shared progress bar to its minimum so the next run starts from
                ' empty.
                frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum
            End If
        Else
            MsgBox("USB Drive Letter Invalid," & vbCr & " Check location in Setup>Preferences", vbOKOnly + vbCritical, "Formula Upload From USB")
        End If

    End Sub
    
    Private Sub frmImportExportUtility_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Not GetGroupID(bytSiteID, bytGroupID, Me.Text, False) Then
            Me.Close()
            Exit Sub
        End If

    End Sub
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
