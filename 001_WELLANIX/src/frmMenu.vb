''' <summary>
''' The main MDI window: it checks the registration key at startup, opens and updates the SQLite
''' database, and then sends menu commands to the working windows. Load keeps the window hidden
''' until the key loop ends, the connection is ready, the dataset is filled and an initial group's
''' machines are loaded. Most menu handlers ask for a site, and often a group, through GetSiteID and
''' GetGroupID. They copy the chosen IDs into the target window's fields before showing it, either
''' modally or as an MDI child. Closing the window closes the shared cnSQLite connection unless the
''' close was cancelled.
''' </summary>
Friend Class frmMenu

    ''' <summary>
    ''' Site and group chosen by the last GetSiteID/GetGroupID call that used these fields. The
    ''' process and print-formula handlers declare locals with the same names, so their choices
    ''' leave these fields unchanged.
    ''' </summary>
    Private bytSiteID As Byte
    Private bytGroupID As Byte
    Private strAmsNetID As String

    ''' <summary>
    ''' Typed dataset holding SiteInfo, GroupHD, GroupDT and Machine. Its relations drive the
    ''' chained binding sources set up in Load.
    ''' </summary>
    Private ds As DS_SELRENO = New DS_SELRENO

    ''' <summary>
    ''' The adapters keep their select commands after Load, so a later Fill, as in mnuSite_Click,
    ''' reruns the same query.
    ''' </summary>
    Private daGroupHD As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter
    Private daSite As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter
    Private daGroupDT As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter
    Private daMachine As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter

    Private bsSite As BindingSource = New BindingSource
    Private bsGroup As BindingSource = New BindingSource
    Private bsGroupDT As BindingSource = New BindingSource
    Private dtMachine As DataTable = New DataTable
    ''' <summary>
    ''' The adapter and table are handed to GetGroupMachines for the group chosen during Load.
    ''' </summary>
    Private daGroupMachine As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter
    Private dtGroupMachines As DataTable = New DataTable

    ''' <summary>
    ''' Set only as the last step of Load, after Show, so it stays False while startup is still
    ''' running.
    ''' </summary>
    Private InitLoadDone As Boolean

    Private Sub frmMenu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Only an MdiClient survives the cast. Every other control throws InvalidCastException,
        ' which is swallowed, so the loop recolours only the MDI background.
        For Each di As Control In Me.Controls
            Try
                DirectCast(di, MdiClient).BackColor = Me.BackColor
            Catch ex As System.InvalidCastException
            End Try
        Next

        ' The window stays hidden through key checking and database setup, and Show near the end
        ' of Load reveals it.
        Hide()

        ' Upgrade runs only while Updated is False, and setting Updated to True stops later starts
        ' from repeating it.
        If My.Settings.Updated = False Then
            My.Settings.Upgrade()
            My.Settings.Updated = True
        End If

        Dim lngSerial As Integer
        Dim Reg As Boolean

        ' CheckKey receives lngSerial, and that value is then shown to the user as the serial
        ' number.
        Reg = CheckKey(lngSerial)

        ' The loop exits only when CheckKey succeeds. Each pass shows the fault and asks for a key
        ' with the serial in the dialog title; an empty entry ends the program.
        Do While (Reg = False)
            MsgBox("Registered Key Does Not Match Serial Number", MsgBoxStyle.Critical, "Registration Key Fault!")
            frmInputName.lblDesc.Text = "Call Ixbemex Corp: (555) 555-0100"
            frmInputName.txtName.Text = ""
            frmInputName.Text = "Serial #: " + lngSerial.ToString
            frmInputName.ShowDialog()
            ' A non-empty key is saved to settings before the recheck, so it persists even if the
            ' check fails again.
            If Len(frmInputName.strName) > 0 Then
                My.Settings.StoredKey = frmInputName.strName
                My.Settings.Save()
                MsgBox("Key ID: " + My.Settings.StoredKey + " Saved for Serial #: " + lngSerial.ToString)
            Else
                End
            End If
            Reg = CheckKey(lngSerial)
        Loop

        ' Every command below uses cnSQLite, so the connection must be opened first, and UpdateDB
        ' runs on it before any table is read.
        ConnectDB()
        UpdateDB()

        Dim sqlDaSystem As SQLite.SQLiteDataAdapter = New SQLite.SQLiteDataAdapter()
        sqlDaSystem.SelectCommand = New SQLite.SQLiteCommand("PRAGMA foreign_keys;", cnSQLite)
        Dim bytForeignKeys As Byte
        bytForeignKeys = CByte(sqlDaSystem.SelectCommand.ExecuteScalar)

        ' Clearing first means the fills below start from empty tables rather than merging rows
        ' into existing ones.
        ds.Clear()

        daSite.SelectCommand = New SQLite.SQLiteCommand("SELECT * FROM SiteInfo ORDER BY Name", cnSQLite)
        daSite.Fill(ds.SiteInfo)

        daGroupHD.SelectCommand = New SQLite.SQLiteCommand("SELECT * FROM GroupHD ORDER BY Name", cnSQLite)
        daGroupHD.Fill(ds.GroupHD)

        daGroupDT.SelectCommand = New SQLite.SQLiteCommand("Select * FROM GroupDT", cnSQLite)
        daGroupDT.Fill(ds.GroupDT)

        ' Only four columns are read, so the Machine table holds just these values in this window.
        daMachine.SelectCommand = New SQLite.SQLiteCommand("SELECT AmsNetID, SiteID, NetID, NAME FROM Machine ORDER BY Name", modSELRENO_CW.cnSQLite)
        daMachine.Fill(ds.Machine)
        dtMachine.Columns.Add("AmsNetID", Type.GetType("System.String"))
        dtMachine.Columns.Add("Name", Type.GetType("System.String"))

        ' Chained binding sources: choosing a site filters its groups through SiteInfo_GroupHD,
        ' and a group filters its detail rows through GroupHD_GroupDT. The relation names must
        ' match those in DS_SELRENO.
        bsSite.DataSource = ds
        bsSite.DataMember = "SiteInfo"

        bsGroup.DataSource = bsSite
        bsGroup.DataMember = "SiteInfo_GroupHD"

        bsGroupDT.DataSource = bsGroup
        bsGroupDT.DataMember = "GroupHD_GroupDT"

        ' The final True argument and the empty title mark this as the startup call;
        ' dtGroupMachines is cleared first so GetGroupMachines fills it fresh.
        Dim strTitle As String = ""
        If GetGroupID(bytSiteID, bytGroupID, strTitle, True) = True Then
            dtGroupMachines.Clear()
            GetGroupMachines(bytGroupID, daGroupMachine, dtGroupMachines)
        End If

        Show()

        InitLoadDone = True


    End Sub

    Private Sub frmMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A window that cancels its own close (Cancel on "Save changes?") cancels this one, and the
        ' program stays open on the same connection.
        If e.Cancel Then Exit Sub
        ' Errors from closing the connection are ignored so they cannot block the exit.
        Try
            cnSQLite.Close()
        Catch

        End Try
    End Sub

    Private Sub mnuAbout_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuAbout.Click
        ' The default frmAbout instance becomes a non-modal child inside this window.
        frmAbout.MdiParent = Me
        frmAbout.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuRegion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRegion.Click
        frmRegionMaint.ShowDialog()
    End Sub

    Private Sub mnuSite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSite.Click
        frmSiteManagement.ShowDialog()
        ' Only SiteInfo is reloaded after the site dialog closes, so site edits show up while
        ' GroupHD and GroupDT keep their old rows.
        ds.SiteInfo.Clear()
        daSite.Fill(ds.SiteInfo)
    End Sub

    Private Sub mnuMachineMngr_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMachineMngr.Click
        ' The chosen site is copied into the default instance before Show, so the form can use it
        ' when it loads.
        If GetSiteID(bytSiteID, "Group Manager", False) = True Then
            frmMachineMngr.bytSiteID = bytSiteID
            frmMachineMngr.MdiParent = Me
            frmMachineMngr.Show()
        End If
    End Sub

    Private Sub mnuGroupMngr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGroupMngr.Click
        If GetSiteID(bytSiteID, "Group Manager", False) = True Then
            frmGroupMngr.bytSiteID = bytSiteID
            frmGroupMngr.MdiParent = Me
            frmGroupMngr.Show()
        End If
    End Sub

    Private Sub mnuPreferences_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreferences.Click
        frmPreferences.ShowDialog()
        ' Disposing the default instance makes the next mnuPreferences click create a fresh
        ' frmPreferences.
        frmPreferences.Dispose()
    End Sub

    Private Sub FormulaHistoryToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormulaHistoryToolStripMenuItem.Click
        ' A site and then a group must both be chosen; a False from either call stops the report
        ' from opening.
        If GetSiteID(bytSiteID, "Open Formula History Report Fault", False) = True Then
            If GetGroupID(bytSiteID, bytGroupID, "Formula History Report Fault", False) = True Then
                frmCR_FormulaHist.bytSiteID = bytSiteID
                frmCR_FormulaHist.bytGroupID = bytGroupID
                frmCR_FormulaHist.ShowDialog()
            End If
        End If
    End Sub

    Private Sub AlarmHistoryToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AlarmHistoryToolStripMenuItem.Click
        If GetSiteID(bytSiteID, "Open Alarm History Report Fault", False) = True Then
            If GetGroupID(bytSiteID, bytGroupID, "Alarm History Report Fault", False) = True Then
                frmCR_AlarmHist.bytSiteID = bytSiteID
                frmCR_AlarmHist.bytGroupID = bytGroupID
                frmCR_AlarmHist.ShowDialog()
            End If
        End If
    End Sub

    Private Sub tsmReports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmReports.Click

    End Sub

    Private Sub mnuManageFormulas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuManageFormulas.Click
        Dim bytID As Byte
        ' First the site and group are chosen, then the formula in the modal frmFormulaSelect, and
        ' a new frmFormulaDisplay opens for that formula.
        If GetSiteID(bytSiteID, "Open Formula Fault", False) = True Then
            If GetGroupID(bytSiteID, bytGroupID, "Open Formula Fault", False) = True Then
                frmFormulaSelect.bytGroupID = bytGroupID
                frmFormulaSelect.bytSiteID = bytSiteID
                frmFormulaSelect.InitOptions = frmFormulaSelect.EnumInitOptions.OP_Open
                frmFormulaSelect.eEO = EnumEditOptions.EO_Formulas
                frmFormulaSelect.ShowDialog()
                frmFormulaSelect.BringToFront()
                ' bytID is a Byte read after the dialog closes; 0 means no formula was chosen, so
                ' nothing opens.
                bytID = frmFormulaSelect.bytID
                If bytID > 0 Then
                    ' Other controls are hidden while the display window is open.
                    HideSGM()
                    Dim frmDisplay As frmFormulaDisplay
                    frmDisplay = New frmFormulaDisplay
                    frmDisplay.bytGroupID = Me.bytGroupID
                    frmDisplay.bytSiteID = Me.bytSiteID
                    frmDisplay.bytID = bytID
                    frmDisplay.eEO = EnumEditOptions.EO_Formulas
                    ' The status strip hidden above comes back when this window closes.
                    AddHandler frmDisplay.FormClosed, AddressOf UnHideSGM

                    ' frmFormulaSelect is disposed only after a formula was chosen, so the next
                    ' use creates a new default instance.
                    frmFormulaSelect.Dispose()
                    frmDisplay.MdiParent = Me
                    frmDisplay.Show()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Hides controls from index 0 through Count - 3, so the last two stay visible. With 5
    ''' controls, indices 0 to 2 are hidden and 3 and 4 stay. With fewer than 3 controls the loop
    ''' does not run.
    ''' </summary>
    Private Sub HideSGM()
        For cnt = 0 To Me.Controls.Count - 3
            Me.Controls.Item(cnt).Visible = False
        Next
    End Sub
    ''' <summary>
    ''' Has no parameters, yet it can be attached to FormClosed through VB's relaxed delegate
    ''' conversion. It shows the same index range that HideSGM hides.
    ''' </summary>
    Private Sub UnHideSGM()
        For cnt = 0 To Me.Controls.Count - 3
            Me.Controls.Item(cnt).Visible = True
        Next
    End Sub
    Private Sub ProcesssToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ProcesssToolStripMenuItem.Click
        ' These locals shadow the form-level fields, so the site and group chosen here are not
        ' remembered for other menus.
        Dim bytGroupID As Byte, bytSiteID As Byte
        Dim bytID As Byte
        If GetSiteID(bytSiteID, "Open Process Fault", False) = True Then
            If GetGroupID(bytSiteID, bytGroupID, "Open Process Fault", False) = True Then
                frmFormulaSelect.bytGroupID = bytGroupID
                frmFormulaSelect.bytSiteID = bytSiteID
                frmFormulaSelect.InitOptions = frmFormulaSelect.EnumInitOptions.OP_Open
                frmFormulaSelect.eEO = EnumEditOptions.EO_Processes
                frmFormulaSelect.ShowDialog()
                frmFormulaSelect.BringToFront()
                bytID = frmFormulaSelect.bytID
                ' Unlike the formula path, this path does not hide other controls, so they stay
                ' visible beside the process window.
                If bytID > 0 Then
                    Dim frmDisplay As frmFormulaDisplay
                    frmDisplay = New frmFormulaDisplay
                    frmDisplay.bytGroupID = bytGroupID
                    frmDisplay.bytSiteID = bytSiteID
                    frmDisplay.bytID = bytID
                    frmDisplay.eEO = EnumEditOptions.EO_Processes
                    frmFormulaSelect.Dispose()
                    frmDisplay.MdiParent = Me
                    frmDisplay.Show()
                End If

            End If
        End If
    End Sub

    Private Sub mnuTransferUtil_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTransferUtil.Click

        If GetSiteID(bytSiteID, "Opening Transfer Utility", False) = True Then
            frmTransferUtil.bytSiteID = bytSiteID
            frmTransferUtil.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' These locals shadow the fields, as in the process handler, so the choices made here do not
    ''' carry over.
    ''' </summary>
    Private Sub mnuPrintFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintFormula.Click
        Dim bytID As Byte
        Dim bytGroupID As Byte
        Dim bytSiteID As Byte

        If GetSiteID(bytSiteID, "Print Formula Fault", False) = True Then
            If GetGroupID(bytSiteID, bytGroupID, "Print Formula Fault", False) = True Then
                frmFormulaSelect.bytGroupID = bytGroupID
                frmFormulaSelect.bytSiteID = bytSiteID
                frmFormulaSelect.InitOptions = frmFormulaSelect.EnumInitOptions.OP_Open
                frmFormulaSelect.eEO = EnumEditOptions.EO_Formulas
                frmFormulaSelect.ShowDialog()
                frmFormulaSelect.BringToFront()
                bytID = frmFormulaSelect.bytID
                If bytID > 0 Then
                    Dim frmReport As frmFormulaRpt
                    ' A new frmFormulaRpt is created on each use, so several reports can be open
                    ' together as MDI children.
                    frmReport = New frmFormulaRpt()
                    frmReport.bytGroupID = bytGroupID
                    frmReport.bytSiteID = bytSiteID
                    frmReport.bytID = bytID
                    frmReport.MdiParent = Me
                    frmReport.Show()
                End If
            End If
        End If
    End Sub

    Private Sub ImportExportToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImportExportToolStripMenuItem.Click
        ' The chosen site is copied in before the modal import/export dialog opens.
        If GetSiteID(bytSiteID, "Opening Import/Export Utility", False) = True Then
            frmImportExportUtility.bytSiteID = bytSiteID
            frmImportExportUtility.ShowDialog()
        End If
    End Sub

    Private Sub FormulaParametersToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FormulaParametersToolStripMenuItem.Click
        ' frmParam receives the site before ShowDialog, and the menu waits until it closes.
        If GetSiteID(bytSiteID, "Opening Formula Parameters", False) = True Then
            frmParam.bytSiteID = bytSiteID
            frmParam.ShowDialog()
        End If
    End Sub
End Class
