''' <summary>
''' Prompts for a name as a modal dialog; the caller reads strName after it closes.
''' </summary>
Friend Class frmInputName
    Inherits System.Windows.Forms.Form

    ''' <summary>The text entered, once OK closes the box; "" after Cancel or a close.</summary>
    Public strName As String = ""

    ''' <summary>
    ''' Cleared on each showing so a reused box never hands back the last entry; selecting the text
    ''' lets typing replace it.
    ''' </summary>
    Private Sub frmInputName_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
        strName = ""
        txtName.SelectAll()
        txtName.Focus()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        strName = txtName.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        strName = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
