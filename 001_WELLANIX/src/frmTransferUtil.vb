' Moves formulas, formula actions and formula control parameters between the application's
' database and either a USB drive folder or the machines of the current group. Load finds the
' current group and binds its machines to a combo box. The Begin button picks one direction from
' the option buttons and, for each ticked checkbox, calls the matching export or import routine.
' Machine transfers go through the local Temp folder: files are written there and then pushed to
' each machine's Ixbemex share, or pulled from one machine into it and then loaded. Both copy
' functions log on, impersonate that identity while copying, and use the same file names for each
' checkbox.
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Friend Class frmTransferUtil
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Passed as the first argument to GetGroupID in cmdBegin_Click, whereas Load passes a local
    ''' variable in that position.
    ''' </summary>
    Public bytSiteID As Byte
    ''' <summary>
    ''' Filled by GetGroupID in both Load and cmdBegin_Click; every import from USB or from a
    ''' machine is loaded into this group.
    ''' </summary>
    Private bytGroupID As Byte
    Dim tcClient As TwinCAT.Ads.TcAdsClient
    Dim strXferInfo As String
    Dim strXferCaption As String
    Dim strGroupName As String
    ''' <summary>
    ''' Filled by GetGroupMachines in Load; the table is both the combo box's data source and the
    ''' list of targets for a group download.
    ''' </summary>
    Dim daGroupMachine As New SQLiteDataAdapter
    Dim dtGroupMachines As New DataTable
    ''' <summary>
    ''' Used by both copy functions; on success it fills Token with a handle that WindowsIdentity
    ''' wraps so the copies run under that logon.
    ''' </summary>
    Private Declare Auto Function LogonUser Lib "advapi32.dll" (ByVal un As String, ByVal domain As String, ByVal pw As String, ByVal LogonType As Integer, ByVal LogonProvider As Integer, ByRef Token As IntPtr) As Boolean
    Declare Auto Function CloseHandle Lib "kernel32.dll" (ByVal handle As IntPtr) As Boolean

    ''' <summary>
    ''' Ends in a backslash so a file name can be appended directly, e.g. TempPath &amp;
    ''' "CW_01_FC.xml".
    ''' </summary>
    Dim TempPath As String = Application.StartupPath & "\Temp\"
    Private Sub frmTransferUtil_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '=================================================================================================
        '*  Procedure Name: frmTransferUtil_Load
        '*  Input: None
        '*  Output: None
        '*
        '*  Procedure Purpose: Loads the transfer utility form for formulas.
        '=================================================================================================
        Dim bytFunctionID As Byte
        Dim strMessage As String = ""
        ' If no group is found the form closes at once, and none of the control defaults below are
        ' set.
        If GetGroupID(bytFunctionID, bytGroupID, strMessage, False) Then
            GetGroupName(bytGroupID, strGroupName, True)
            optXferToFCGroup.Text = "To Group: " & strGroupName
            optXferFromControl.Text = "From Group: " & strGroupName
            ' Cleared before filling so a second load does not list the group's machines twice.
            dtGroupMachines.Clear()
            GetGroupMachines(bytGroupID, daGroupMachine, dtGroupMachines)
            cboMachine.DataSource = dtGroupMachines
            ' The combo box shows each machine's Name while SelectedValue returns its AmsNetID,
            ' which F_CopyFromMachine turns into a share path.
            cboMachine.DisplayMember = "Name"
            cboMachine.ValueMember = "AmsNetID"
        Else
            Me.Close()
            Exit Sub
        End If

        ' All four direction options start unchecked, so Begin reports that a transfer option must
        ' be chosen until the user picks one; formulas and actions default to on, parameters to
        ' off.
        optXferFromUSB.Checked = False
        optXferToFCGroup.Checked = False
        optXferToUSB.Checked = False
        optXferFromControl.Checked = False
        chkFormulas.Checked = True
        chkActions.Checked = True
        chkFormParam.Checked = False
        ' Stays disabled until From Group is checked, which optXferFromControl_CheckedChanged
        ' tracks.
        cboMachine.Enabled = False
    End Sub

    Private Sub cmdBegin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBegin.Click
        Dim intGroupCount As Byte

        '=================================================================================================
        '*  Procedure Name: cmdBegin_Click
        '*  Input: None
        '*  Output: None
        '*
        '*  Procedure Purpose: Handles the begining of the transfer process for formulas.
        '=================================================================================================
        If GetGroupID(bytSiteID, bytGroupID, Me.Text, False) Then
            frmMenu.status.Text = "Begin Transfer"
            ' Reset for each run; it is handed to every export or import routine used in this
            ' transfer.
            strXferInfo = ""

            ' The If/ElseIf chain handles exactly one direction per click, tested in this order.
            If optXferToUSB.Checked Then
                strXferCaption = "Transfer - Download To USB"
                ' An empty USB_Drive setting stops the run before anything is written.
                If Len(My.Settings.USB_Drive) > 0 Then
                    If MsgBox("This will over-write existing information on USB" & Chr(13) & "Continue?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirm Download") = MsgBoxResult.Yes Then
                        If chkFormulas.Checked Then
                            ' Steps run as formulas, then actions, then parameters; the first one
                            ' to return False ends the handler, so later steps are skipped while
                            ' earlier ones stay done.
                            If CreateFormulasAsFiles(EnumEditOptions.EO_Formulas, strXferInfo, My.Settings.USB_Drive) = False Then Exit Sub
                            MsgBox("Saved Formulas to USB", MsgBoxStyle.Information, "Transfer Formulas")
                        End If
                        If chkActions.Checked Then
                            If CreateFormulasAsFiles(EnumEditOptions.EO_Processes, strXferInfo, My.Settings.USB_Drive) = False Then Exit Sub
                            MsgBox("Saved Formula Actions to USB", MsgBoxStyle.Information, "Transfer Formula Actions")
                        End If
                        If chkFormParam.Checked Then
                            If CreateParamFC(strXferInfo, My.Settings.USB_Drive) = False Then Exit Sub
                            MsgBox("Saved Formula Control Parameters to USB", MsgBoxStyle.Information, "Transfer Formula Control Parameters")
                        End If
                    End If
                Else
                    MsgBox("USB Drive Letter Invalid," & Chr(13) & "Check location in Setup>Preferences", MsgBoxStyle.Critical, "Formula Download To USB")
                End If

            ElseIf optXferFromUSB.Checked Then
                strXferCaption = "Transfer - Upload From USB"
                If Len(My.Settings.USB_Drive) > 0 Then
                    If MsgBox("This will over-write existing information in LaundryComm Database" & Chr(13) & "Continue?", MsgBoxStyle.YesNo, "Confirm Download") = MsgBoxResult.Yes Then
                        If chkFormulas.Checked Then
                            ' Imports go into bytGroupID, the group found at the top of this
                            ' handler.
                            If LoadFormulasFromFiles(bytGroupID, EnumEditOptions.EO_Formulas, strXferInfo, My.Settings.USB_Drive) = False Then Exit Sub
                            MsgBox("Loaded Formulas from USB", MsgBoxStyle.Information, "Transfer Formulas")
                        End If
                        If chkActions.Checked Then
                            If LoadFormulasFromFiles(bytGroupID, EnumEditOptions.EO_Processes, strXferInfo, My.Settings.USB_Drive) = False Then Exit Sub
                            MsgBox("Loaded Formula Actions from USB", MsgBoxStyle.Information, "Transfer Formula Actions")
                        End If
                        If chkFormParam.Checked Then
                            If GetFC_ParamFromXML(bytGroupID, strXferInfo, My.Settings.USB_Drive) = False Then Exit Sub
                            MsgBox("Loaded Formula Control Parameters from USB", MsgBoxStyle.Information, "Transfer Formula Control Parameters")
                        End If
                    End If
                Else
                    MsgBox("USB Drive Letter Invalid," & Chr(13) & " Check location in Setup>Preferences", MsgBoxStyle.Critical, "Formula Upload From USB")
                End If

            ElseIf optXferToFCGroup.Checked Then
                strXferCaption = "Transfer - Download To Group: " & strGroupName
                If MsgBox("This will over-write existing information on Controls in Current Group" & Chr(13) & "Continue?", MsgBoxStyle.YesNo, "Confirm Download") = MsgBoxResult.Yes Then
                    If chkFormulas.Checked Then
                        ' Files are built in TempPath rather than on the machines; the loop below
                        ' then pushes the same set to each machine.
                        If CreateFormulasAsFiles(EnumEditOptions.EO_Formulas, strXferInfo, TempPath) = False Then Exit Sub
                    End If
                    If chkActions.Checked Then
                        If CreateFormulasAsFiles(EnumEditOptions.EO_Processes, strXferInfo, TempPath) = False Then Exit Sub
                    End If
                    If chkFormParam.Checked Then
                        If CreateParamFC(strXferInfo, TempPath) = False Then Exit Sub
                    End If
                    ' Each row's AmsNetID becomes a share path, e.g. "5.20.1.1.1.1" gives
                    ' "\\5.20.1.1.1.1\Ixbemex\".
                    For Each drMachine As DataRow In dtGroupMachines.Rows
RetryMachine:
                        If F_CopyToMachine("\\" & drMachine("AmsNetID") & "\Ixbemex\") Then
                            ' Counts only machines for which every chosen file copied; as a Byte
                            ' it holds at most 255.
                            intGroupCount += 1
                        Else
                            Dim intConfAbort As MsgBoxResult

                            intConfAbort = MsgBox("Unable to Communicate with " & drMachine("Name"), MsgBoxStyle.AbortRetryIgnore, "Communication Fault")
                            If intConfAbort = MsgBoxResult.Abort Then
                                ' Abort leaves the loop; machines already updated keep their new
                                ' files, and the count shown below includes only them.
                                Exit For
                            End If
                            ' Retry tries the same machine again; Ignore goes on to the next.
                            If intConfAbort = MsgBoxResult.Retry Then GoTo RetryMachine
                        End If
                    Next
                    ' If strXferInfo holds "x" it becomes "x," followed by a line break; an empty
                    ' string stays empty.
                    If Len(strXferInfo) > 0 Then
                        strXferInfo &= "," & vbCrLf
                    End If
                    MsgBox("Transfered to " & intGroupCount & " Machines.", MsgBoxStyle.Information, "Transfer to Group")
                End If

            ElseIf optXferFromControl.Checked Then
                strXferCaption = "Transfer From: " & strGroupName & ", " & cboMachine.SelectedValue
                If MsgBox("This will over-write existing information in LaundryComm Database" & Chr(13) & "Continue?", MsgBoxStyle.YesNo, "Confirm Upload") = MsgBoxResult.Yes Then
                    ' The copy must succeed before any load, because the Load calls below read
                    ' from TempPath, where F_CopyFromMachine puts the files.
                    If F_CopyFromMachine(cboMachine.SelectedValue) = False Then Exit Sub
                    If chkFormulas.Checked Then
                        If LoadFormulasFromFiles(bytGroupID, EnumEditOptions.EO_Formulas, strXferInfo, TempPath) = False Then Exit Sub
                        MsgBox("Loaded Formulas from " & cboMachine.Text, MsgBoxStyle.Information, "Transfer Formulas from Machine")
                    End If
                    If chkActions.Checked Then
                        If LoadFormulasFromFiles(bytGroupID, EnumEditOptions.EO_Processes, strXferInfo, TempPath) = False Then Exit Sub
                        MsgBox("Loaded Formula Actions from " & cboMachine.Text, MsgBoxStyle.Information, "Transfer Formula Actions from Machine")
                    End If
                    If chkFormParam.Checked Then
                        If GetFC_ParamFromXML(bytGroupID, strXferInfo, TempPath) = False Then Exit Sub
                        MsgBox("Loaded Formula Control Parameters from " & cboMachine.Text, MsgBoxStyle.Information, "Transfer Formula Control Parameters from Machine")
                    End If
                End If


            Else
                MsgBox("Select a Tranfer Option", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Trannsfer Option Invalid")
            End If
            ' Reached after any direction finishes, or after the user answers No to a
            ' confirmation.
            frmMenu.status.Text = "Ready"
            frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum

        End If
    End Sub

    ''' <summary>
    ''' RemotePath arrives as the bare AmsNetID and is turned into the Ixbemex share path here.
    ''' </summary>
    Function F_CopyFromMachine(ByVal RemotePath As String) As Boolean
        '=================================================================================================
        '*  Function Name: F_CopyFromMachine
        '*  Input: RemotePath - network address of the machine
        '*  Output: True if the selected files were copied
        '*
        '*  Procedure Purpose: Copies the selected formula files from a machine to the temp folder.
        '*   
        '=================================================================================================
        Dim sFileName As String

        ' Stays zero unless LogonUser succeeds and writes the logon handle into it.
        Dim tokenHandle As New IntPtr(0)
        ' Example: an AmsNetID of "5.20.1.1.1.1" becomes "\\5.20.1.1.1.1\Ixbemex\", the folder the
        ' file names are appended to.
        RemotePath = "\\" & RemotePath & "\Ixbemex\"

        ' If logon fails no handle was opened, so the message shows and False is returned without
        ' calling CloseHandle.
        If LogonUser("<USERNAME>", "\", "<PASSWORD>", 9, 3, tokenHandle) Then
            ' The Using block reverts the impersonation and frees the identity on every exit,
            ' including the Return statements inside the Catch blocks.
            Using newId As New WindowsIdentity(tokenHandle), impersonatedUser As System.Security.Principal.WindowsImpersonationContext = newId.Impersonate()
                ' Each checkbox group has its own Try: a failure on the first file of a pair skips
                ' the second, and files from groups already copied stay in TempPath.
                If chkFormulas.Checked Then
                    Try
                        sFileName = "CW_01_F1.bin"
                        ' Overwrite is True, so files left by an earlier transfer are replaced.
                        My.Computer.FileSystem.CopyFile(RemotePath & sFileName, TempPath & sFileName, True)
                        sFileName = "CW_01_FP.xml"
                        My.Computer.FileSystem.CopyFile(RemotePath & sFileName, TempPath & sFileName, True)
                    Catch ex As Exception
                        MsgBox("Can't accesss Formulas at " & RemotePath, MsgBoxStyle.Critical, "Copy from Machine Problem")
                        CloseHandle(tokenHandle)
                        Return (False)
                    End Try
                End If

                ' Action files use the same names that F_CopyToMachine writes, so a machine's
                ' files can be pulled back and loaded here.
                If chkActions.Checked Then
                    Try
                        sFileName = "CW_01_FA1.bin"
                        My.Computer.FileSystem.CopyFile(RemotePath & sFileName, TempPath & sFileName, True)
                        sFileName = "CW_01_FAP.xml"
                        My.Computer.FileSystem.CopyFile(RemotePath & sFileName, TempPath & sFileName, True)
                    Catch ex As Exception
                        MsgBox("Can't accesss Formulas Actions at " & RemotePath, MsgBoxStyle.Critical, "Copy from Machine Problem")
                        CloseHandle(tokenHandle)
                        Return (False)
                    End Try
                End If

                ' Parameters are a single XML file, which GetFC_ParamFromXML later reads from
                ' TempPath.
                If chkFormParam.Checked Then
                    Try
                        sFileName = "CW_01_FC.xml"
                        My.Computer.FileSystem.CopyFile(RemotePath & sFileName, TempPath & sFileName, True)
                    Catch ex As Exception
                        MsgBox("Can't accesss Formulas Control Parameters at " & RemotePath, MsgBoxStyle.Critical, "Copy from Machine Problem")
                        CloseHandle(tokenHandle)
                        Return (False)
                    End Try
                End If
            End Using
            ' Reached only when every chosen group copied; the Using block has already ended the
            ' impersonation by this point.
            CloseHandle(tokenHandle)
            Return (True)
        Else
            MsgBox("Unable to Logon to " & RemotePath, MsgBoxStyle.Critical, "Logon Failure")
            Return (False)
        End If


    End Function

    ''' <summary>
    ''' Expects RemotePath to be a full share folder ending in a backslash, as built in
    ''' cmdBegin_Click, unlike F_CopyFromMachine, which is given the bare address.
    ''' </summary>
    Function F_CopyToMachine(ByVal RemotePath As String) As Boolean
        '=================================================================================================
        '*  Function Name: F_CopyToMachine
        '*  Input: RemotePath - network folder of the machine
        '*  Output: True if the selected files were copied
        '*
        '*  Procedure Purpose: Copies the selected formula files from the temp folder to a machine.
        '*   
        '=================================================================================================
        Dim sFileName As String

        Dim tokenHandle As New IntPtr(0)
        ' One Try covers the logon and every copy, so any failing copy shows the exception text
        ' and returns False; files already copied to the machine stay there.
        Try
            If LogonUser("<USERNAME>", "\", "<PASSWORD>", 9, 3, tokenHandle) Then
                Using newId As New WindowsIdentity(tokenHandle), impersonatedUser As System.Security.Principal.WindowsImpersonationContext = newId.Impersonate()


                    ' Copies the files that CreateFormulasAsFiles wrote to TempPath, so it must
                    ' run after those exports in cmdBegin_Click.
                    If chkFormulas.Checked Then
                        sFileName = "CW_01_F1.bin"
                        My.Computer.FileSystem.CopyFile(TempPath & sFileName, RemotePath & sFileName, True)
                        sFileName = "CW_01_FP.xml"
                        My.Computer.FileSystem.CopyFile(TempPath & sFileName, RemotePath & sFileName, True)
                        ' Each group ends with a .000 file taken from the application folder
                        ' rather than TempPath, copied after that group's data files.
                        sFileName = "CW_RFU.000"
                        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\" & sFileName, RemotePath & sFileName, True)
                    End If

                    If chkActions.Checked Then
                        sFileName = "CW_01_FA1.bin"
                        My.Computer.FileSystem.CopyFile(TempPath & sFileName, RemotePath & sFileName, True)
                        sFileName = "CW_01_FAP.xml"
                        My.Computer.FileSystem.CopyFile(TempPath & sFileName, RemotePath & sFileName, True)
                        sFileName = "CW_RFAU.000"
                        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\" & sFileName, RemotePath & sFileName, True)
                    End If

                    ' Parameters copy one XML file plus their own .000 file from the application
                    ' folder.
                    If chkFormParam.Checked Then
                        sFileName = "CW_01_FC.xml"
                        My.Computer.FileSystem.CopyFile(TempPath & sFileName, RemotePath & sFileName, True)
                        sFileName = "CW_01_FCRU.000"
                        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\" & sFileName, RemotePath & sFileName, True)
                    End If
                End Using
                ' Reached only after every chosen file copied; the handle is closed once the Using
                ' block has ended the impersonation.
                CloseHandle(tokenHandle)
                Return (True)
            Else
                ' No handle exists when logon fails, so nothing is closed here; cmdBegin_Click
                ' then offers Abort, Retry or Ignore for this machine.
                MsgBox("Unable to Logon to " & RemotePath, MsgBoxStyle.Critical, "Logon Failure")
                Return (False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            CloseHandle(tokenHandle)
            Return False
        End Try

    End Function
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        '=================================================================================================
        '*  Procedure Name: cmdCancel_Click
        '*  Input: None
        '*  Output: None
        '*
        '*  Procedure Purpose: Handles the closing of this form.
        '=================================================================================================
        Me.Dispose()
    End Sub


    Private Sub optXferFromControl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optXferFromControl.CheckedChanged
        ' The machine list is used only when pulling from a single machine; the other directions
        ' use the USB folder or every machine in the group.
        cboMachine.Enabled = optXferFromControl.Checked


    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chkActions.CheckedChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

End Class
