''' <summary>
''' Checks the setup windows (sites, regions, machines, groups, preferences and formula parameters),
''' the site and group fallbacks and the input formats. Each form is driven through its controls,
''' and the results are read back: stored rows with Scalar and settings with Reload. Each test
''' begins with Fresh() and adds any further rows with plain INSERT statements. Windows that open
''' during a click are answered by the handlers given to Modal, in the order they appear, and the
''' texts it records in Seen show which prompts appeared. Some tests open forms through frmMenu's
''' items, so they get the form as the menu builds it.
''' </summary>
Public Class SetupTests

    <Fact>
    Public Sub SiteAddStoresNewSiteAndDeleteWithoutGroupsAsksNothing()
        Fresh()
        Using frm As New frmSiteManagement
            frm.Show()
            ' Typed into the first site, then Add new without leaving the box.
            frm.txtZipCode.Focus()
            frm.txtZipCode.Text = "12345"
            ' Add new, pressed while the zip box still has focus, must commit 12345 to site 1
            ' before making the new row. The new row gets ID 2 and the name New2.
            frm.BindingNavigatorAddNewItem.PerformClick()
            Assert.Equal("New2", frm.txtName.Text)
            frm.txtCity.Focus()
            frm.txtCity.Text = "Springfield"
            ' Focus moves to OK before the click, so the city box hands its text to the new row.
            frm.cmdOK.Focus()
            frm.cmdOK.PerformClick()
        End Using
        Assert.Equal("Springfield", Scalar("SELECT City FROM SiteInfo WHERE ID = 2 AND Name = 'New2'"))
        ' The zip typed before Add new reached site 1.
        Assert.Equal("12345", Scalar("SELECT ZipCode FROM SiteInfo WHERE ID = 1"))

        Using m As New Modal()
            Using frm As New frmSiteManagement
                frm.Show()
                ' An edit to the first site, which Cancel drops though the delete is stored.
                frm.txtZipCode.Focus()
                frm.txtZipCode.Text = "99999"
                ' Moves to site 2, which has no groups, so deleting it asks nothing.
                frm.BindingNavigatorMoveLastItem.PerformClick()
                frm.BindingNavigatorDeleteItem.PerformClick()
                frm.cmdCancel.PerformClick()
            End Using
            Assert.Empty(m.Seen)
        End Using
        ' Cancel keeps the stored delete but drops the 99999 edit of site 1.
        Assert.Equal(0L, Scalar("SELECT count(*) FROM SiteInfo WHERE ID = 2"))
        Assert.Equal("12345", Scalar("SELECT ZipCode FROM SiteInfo WHERE ID = 1"))
    End Sub

    <Fact>
    Public Sub SiteDeleteWithGroupsAsksAndNoKeepsIt()
        Fresh()
        ' No first, which keeps site 1, then Yes, which deletes it.
        For Each strAnswer In {"No", "Yes"}
            Using m As New Modal(Modal.Click(strAnswer))
                Using frm As New frmSiteManagement
                    frm.Show()
                    frm.BindingNavigatorDeleteItem.PerformClick()
                    frm.cmdCancel.PerformClick()
                End Using
                ' The prompt names the formulas and settings of the site, and Chr(13) breaks its
                ' lines.
                Assert.Equal({"Delete Confirmation: This will delete all Formulas\Settings" & Chr(13) & "associated with this site." & Chr(13) & "Continue?"}, m.Seen)
            End Using
            Assert.Equal(If(strAnswer = "No", 1L, 0L), Scalar("SELECT count(*) FROM SiteInfo WHERE ID = 1"))
        Next
        ' Deleting site 1 also removed its groups.
        Assert.Equal(0L, Scalar("SELECT count(*) FROM GroupHD"))
    End Sub

    <Fact>
    Public Sub RegionAddStoresTheNewRegionsAndASecondOpenListsEachOnce()
        Fresh()
        ' Clearing the default instance makes the menu build a new form on its first open.
        WELLANIX.My.MyProject.Forms.frmRegionMaint = Nothing
        Dim intListed As New List(Of Integer)
        ' Opened as the menu opens it; a name typed, then Add new without leaving the box.
        Using New Modal(Sub(f)
                            Dim frm = DirectCast(f, frmRegionMaint)
                            frm.BindingNavigatorAddNewItem.PerformClick()
                            frm.txtName.Focus()
                            frm.txtName.Text = "North"
                            ' The second Add new must commit North before it makes the row for
                            ' South.
                            frm.BindingNavigatorAddNewItem.PerformClick()
                            frm.txtName.Text = "South"
                            frm.cmdOK.Focus()
                            frm.cmdOK.PerformClick()
                        End Sub,
                        Sub(f)
                            ' The second open counts the rows: the shipped region with an empty
                            ' name, plus North and South.
                            intListed.Add(CInt(DirectCast(f, frmRegionMaint).bnRegionHD.BindingSource.Count))
                            f.Close()
                        End Sub)
            WELLANIX.My.MyProject.Forms.frmMenu.mnuRegion.PerformClick()
            WELLANIX.My.MyProject.Forms.frmMenu.mnuRegion.PerformClick()
        End Using
        Assert.Equal("North", Scalar("SELECT Name FROM RegionHD WHERE ID = 2"))
        Assert.Equal("South", Scalar("SELECT Name FROM RegionHD WHERE ID = 3"))
        ' The shipped region 1 keeps its empty name.
        Assert.Equal("", Scalar("SELECT Name FROM RegionHD WHERE ID = 1"))
        ' A single count of 3 shows the second handler ran once and that each region was listed
        ' once.
        Assert.Equal({3}, intListed)
    End Sub

    <Fact>
    Public Sub MachinesAddRenameDeleteStoredOnOK()
        Fresh()
        ' The answers, in order: address and name for the first Add, then for the second Add, then
        ' the same address and a name for the third Add. Next comes OK on its duplicate box, and
        ' last the new name for Rename.
        Using m As New Modal(Modal.Type("10.0.0.1.1.1"), Modal.Type("Washer A"), Modal.Type("10.0.0.2.1.1"), Modal.Type("Washer B"),
                             Modal.Type("10.0.0.2.1.1"), Modal.Type("Washer D"), Modal.Click("OK"), Modal.Type("Washer C"))
            Using frm As New frmMachineMngr With {.bytSiteID = 1}
                frm.Show()
                ' Delete on the empty list, Rename with no machine focused and an address already listed change nothing.
                frm.cmdDelete.PerformClick()
                frm.cmdAdd.PerformClick()
                frm.cmdAdd.PerformClick()
                frm.cmdRename.PerformClick()
                frm.cmdAdd.PerformClick()
                ' The third Add, whose address was already listed, added nothing.
                Assert.Equal(2, frm.lvwMachines.Items.Count)
                ' Rename and Delete act on the focused item, which is looked up by its address.
                frm.lvwMachines.Items("10.0.0.1.1.1").Focused = True
                frm.cmdRename.PerformClick()
                frm.lvwMachines.Items("10.0.0.2.1.1").Focused = True
                frm.cmdDelete.PerformClick()
                Assert.Equal("Washer C", frm.lvwMachines.Items.Cast(Of ListViewItem).Single().SubItems(2).Text)
                frm.cmdOK.PerformClick()
            End Using
            ' Exactly one box reported the duplicate address.
            Assert.Single(m.Seen, Function(strBox) strBox.Contains("'10.0.0.2.1.1' is already present"))
        End Using
        ' OK stored the one machine left, with its new name, NetID 0 and site 1.
        Assert.Equal("10.0.0.1.1.1 0 1 Washer C", Scalar("SELECT group_concat(AmsNetID || ' ' || NetID || ' ' || SiteID || ' ' || Name) FROM Machine"))

        ' The 256th machine, as a sync of a full 256-line file also brings, is listed with the rest.
        Scalar("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 254) " &
               "INSERT INTO Machine (AmsNetID, SiteID, NetID, NAME) SELECT '10.0.1.' || i || '.1.1', 1, i, 'M' FROM n")
        ' The 254 generated rows join the one stored machine, 255 in all, and one more Add makes
        ' 256 listed.
        Using New Modal(Modal.Type("10.0.0.3.1.1"), Modal.Type("Washer E"))
            Using frm As New frmMachineMngr With {.bytSiteID = 1}
                frm.Show()
                frm.cmdAdd.PerformClick()
                Assert.Equal(256, frm.lvwMachines.Items.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GroupsNewRenameDeleteWithMembersAndDefaultParametersOnOK()
        Fresh()
        ' Two machines of site 1 with NetID 0, not yet in any group.
        For Each strMachine In {"10.0.0.1.1.1", "10.0.0.2.1.1"}
            Scalar("INSERT INTO Machine (AmsNetID, SiteID, NetID, NAME) VALUES ('" & strMachine & "', 1, 0, 'M " & strMachine & "')")
        Next
        ' Builds a handler that focuses the given address in frmMachineSelect and presses OK.
        Dim pick = Function(strAmsNetID As String) Sub(f As Form)
                                                        DirectCast(f, frmMachineSelect).lvwMachines.Items(strAmsNetID).Focused = True
                                                        DirectCast(f, frmMachineSelect).cmdOK.PerformClick()
                                                    End Sub
        ' The answers: the new group's name, then one pick for each Add Machine.
        Using New Modal(Modal.Type("Dryers"), pick("10.0.0.1.1.1"), pick("10.0.0.2.1.1"))
            Using frm As New frmGroupMngr With {.bytSiteID = 1}
                frm.Show()
                frm.cmdNewGroup.PerformClick()
                ' The new group takes ID 2, after the shipped group 1, and becomes the selected
                ' group.
                Assert.Equal(CByte(2), frm.cboGroup.SelectedValue)
                frm.cmdAddMachine.PerformClick()
                frm.cmdAddMachine.PerformClick()
                frm.cboMachineType.SelectedIndex = 2
                frm.cmdOK.PerformClick()
            End Using
        End Using
        Assert.Equal("2 10.0.0.1.1.1,2 10.0.0.2.1.1", Scalar("SELECT group_concat(GroupID || ' ' || AmsNetID) FROM GroupDT"))
        ' There are two ParamFC rows: group 1's and the one written for the new group 2.
        Assert.Equal(2L, Scalar("SELECT count(*) FROM ParamFC"))

        ' The answers: the new name for Rename, then Yes to deleting group 1.
        Using m As New Modal(Modal.Type("Big Dryers"), Modal.Click("Yes"))
            Using frm As New frmGroupMngr With {.bytSiteID = 1}
                frm.Show()
                frm.cboGroup.SelectedValue = CByte(2)
                frm.lvwMachines.Items("10.0.0.1.1.1").Focused = True
                ' Removes machine A from group 2 before the rename.
                frm.cmdRemoveMachine.PerformClick()
                frm.cmdRenameGroup.PerformClick()
                frm.cboGroup.SelectedValue = CByte(1)
                frm.cmdDeleteGroup.PerformClick()
                frm.cmdOK.PerformClick()
            End Using
            ' Seen records a box's title and text joined by ': ', so the rename input shows an
            ' empty text.
            Assert.Equal({"Group Rename: ", "Delete Confirmation: This will delete all formulas" & vbCr & "associated with this group." & vbCr & "Continue?"}, m.Seen)
        End Using
        ' Only group 2 is left. It is renamed, and its machine type 2 comes from index 2 of the
        ' combo.
        Assert.Equal("2 1 Big Dryers 2", Scalar("SELECT group_concat(ID || ' ' || SiteID || ' ' || Name || ' ' || MachineType) FROM GroupHD"))
        Assert.Equal("2 10.0.0.2.1.1", Scalar("SELECT group_concat(GroupID || ' ' || AmsNetID) FROM GroupDT"))
        ' Deleting group 1 took its ParamFC row and left group 2's. The new group's chemicals
        ' carry names such as Chem 3.
        Assert.Equal(1L, Scalar("SELECT count(*) FROM ParamFC WHERE GroupID = 2"))
        Assert.Equal("Chem 3", Scalar("SELECT Name FROM ParamFC_Chem WHERE GroupID = 2 AND ChemID = 3"))

        ' A site with no groups: the machine type is picked with no group to take it.
        Using frm As New frmGroupMngr With {.bytSiteID = 2}
            frm.Show()
            ' Site 2 has no groups, so picking a machine type has no group to change and must not
            ' fail.
            frm.cboMachineType.SelectedIndex = 1
        End Using
    End Sub

    <Fact>
    Public Sub PreferencesSavesDriveNetIDSiteGroupAndMachine()
        Fresh()
        ' Group 2 holds machine A with NetID 3, so the group and machine picks can both be checked
        ' after OK.
        Scalar("INSERT INTO GroupHD (ID, SiteID, Name, Metric, MachineType) VALUES (2, 1, 'Dryers', 0, 0)")
        Scalar("INSERT INTO Machine (AmsNetID, SiteID, NetID, NAME) VALUES ('10.0.0.1.1.1', 1, 3, 'Washer A')")
        Scalar("INSERT INTO GroupDT (ID, GroupID, AmsNetID) VALUES (1, 2, '10.0.0.1.1.1')")
        With WELLANIX.My.MySettings.Default
            ' An empty USB_Drive is replaced on OK by the first logical drive.
            .NetID = 7 : .USB_Drive = "" : .SelectedMachine = ""
            Using m As New Modal(Modal.Click("No"), Modal.Click("No"))
                Using frm As New frmPreferences
                    frm.Show()
                    Assert.Equal("7", frm.txtNetID.Text)
                    frm.txtNetID.Focus()
                    ' Text that is not a number is replaced by 0 when focus leaves the box.
                    frm.txtNetID.Text = "x1"
                    frm.cboGroup.Focus()
                    Assert.Equal("0", frm.txtNetID.Text)
                    frm.cboGroup.SelectedValue = CByte(2)
                    frm.cboMachine.SelectedValue = "10.0.0.1.1.1"
                    frm.tbDB_Loc.Focus()
                    ' A new database path asks to close the program. Every answer is No, so DB_Loc
                    ' keeps its file name.
                    frm.tbDB_Loc.Text = "/elsewhere/other.sqlite3"
                    frm.cmdOK.Focus()
                    frm.cmdOK.PerformClick()
                End Using
                Assert.NotEmpty(m.Seen)
                ' Every box seen is that prompt.
                Assert.All(m.Seen, Sub(strBox) Assert.Equal("Change Database: This will close the application. Continue?", strBox))
            End Using
            ' Reload reads the settings back from storage, so the checks see what OK saved.
            .Reload()
            Assert.Equal(Directory.GetLogicalDrives()(0), .USB_Drive)
            ' OK saved the 0 that replaced x1 when focus left the box.
            Assert.Equal(CByte(0), .NetID)
            Assert.Equal(CByte(1), .SelectedSite)
            Assert.Equal(CByte(2), .SelectedGroup)
            Assert.Equal("10.0.0.1.1.1", .SelectedMachine)
            Assert.EndsWith("WELLANIX.sqlite3", .DB_Loc)
        End With
    End Sub

    <Fact>
    Public Sub PreferencesOpensAndSavesWithAGrouplessSiteFirst()
        Fresh()
        ' Site 2 has no groups and its name sorts before site 1's.
        Scalar("INSERT INTO SiteInfo (ID, RegionID, Name, Address1, Address2, City, State, ZipCode, ZipExt) VALUES (2, 1, 'Aardvark Wash', '', '', '', '', '', '')")
        Dim intGroups As New List(Of Integer)
        With WELLANIX.My.MySettings.Default
            ' The saved group 1 does not belong to site 2.
            .SelectedSite = 2 : .SelectedGroup = 1 : .NetID = 0
            ' Opened as the menu opens it, on the group-less site; then site 1 is picked.
            Using New Modal(Sub(f)
                                Dim frm = DirectCast(f, frmPreferences)
                                intGroups.Add(frm.cboGroup.Items.Count)
                                frm.cboSite.SelectedValue = CByte(1)
                                ' Picking site 1 refills the group list with that site's one
                                ' group.
                                intGroups.Add(frm.cboGroup.Items.Count)
                                frm.txtNetID.Text = "5"
                                frm.cmdOK.PerformClick()
                            End Sub)
                WELLANIX.My.MyProject.Forms.frmMenu.mnuPreferences.PerformClick()
            End Using
            .Reload()
            ' Zero groups on the group-less site, then one on site 1.
            Assert.Equal({0, 1}, intGroups)
            Assert.Equal(CByte(1), .SelectedSite)
            Assert.Equal(CByte(1), .SelectedGroup)
            Assert.Equal(CByte(5), .NetID)
        End With
    End Sub

    <Fact>
    Public Sub FormulaParametersSavedAndReadBackDrainsIncluded()
        Fresh()
        WELLANIX.My.MySettings.Default.SelectedGroup = 1
        ' The shipped values before any edit, kept for the fields the screen leaves alone or
        ' refuses.
        Dim stShipped As ST_ParamFC = GetParamFC_DB(1)
        Using frm As New frmParam With {.bytSiteID = 1}
            frm.Show()
            ' Values out of their range are refused like text that is not a number.
            frm.tbMaxMaintFills.Focus()
            frm.tbMaxMaintFills.Text = "-1"
            frm.tbThirdWaterOverride.Focus()
            frm.tbThirdWaterOverride.Text = "-5"
            frm.tbFillWD.Focus()
            ' A fill watchdog of 45 is saved as 45000, as the check below shows.
            frm.tbFillWD.Text = "45"
            frm.TabCntrl_Param.SelectedTab = frm.TabPageChem
            frm.tbChemName3.Focus()
            frm.tbChemName3.Text = "Soap"
            frm.cbChem3.Checked = True
            ' This box is read back below as FillParam(1).Installed.
            frm.cbTW_Installed.Checked = True
            frm.cbDrain2.Checked = True
            frm.cmdOK.Focus()
            frm.cmdOK.PerformClick()
        End Using
        ' Read back from the database, not from the form.
        Dim stParam As ST_ParamFC = GetParamFC_DB(1)
        Assert.Equal("Soap", stParam.ChemParam(3).Name)
        Assert.True(stParam.ChemParam(3).Installed)
        Assert.Equal(45000, CInt(stParam.FillWatchDog))
        Assert.True(stParam.FillParam(1).Installed)
        ' Drain 1 reads back as not installed and drain 2 as installed.
        Assert.False(stParam.DrainParam(1).Installed)
        Assert.True(stParam.DrainParam(2).Installed)
        ' The shipped defaults, untouched on the screen or refused, are kept.
        Assert.Equal(stShipped.LogOut, stParam.LogOut)
        Assert.Equal(stShipped.MaxMaintFills, stParam.MaxMaintFills)
        ' The refused -1 and -5 left the shipped values in place.
        Assert.Equal(stShipped.ThirdWaterOverrideSec, stParam.ThirdWaterOverrideSec)
    End Sub

    <Fact>
    Public Sub SiteAndGroupFallBackToExistingOnesAndSiteWithoutGroupFails()
        Fresh()
        Dim bytSiteID, bytGroupID As Byte
        ' Site 9 and group 9 do not exist.
        WELLANIX.My.MySettings.Default.SelectedSite = 9
        WELLANIX.My.MySettings.Default.SelectedGroup = 9
        ' With no such site, GetSiteID falls back to site 1 and returns True.
        Assert.True(GetSiteID(bytSiteID, "", True))
        Assert.Equal(CByte(1), bytSiteID)
        Assert.True(GetGroupID(bytSiteID, bytGroupID, "", True))
        Assert.Equal(CByte(1), bytGroupID)
        ' The group fallback is also written back to the settings.
        Assert.Equal(CByte(1), WELLANIX.My.MySettings.Default.SelectedGroup)

        Scalar("INSERT INTO SiteInfo (ID, RegionID, Name, Address1, Address2, City, State, ZipCode, ZipExt) VALUES (2, 1, 'Empty', '', '', '', '', '', '')")
        bytSiteID = 2 : bytGroupID = 9
        ' Site 2 has no group, so VerifyGroupID fails and clears the group to 0.
        Assert.False(VerifyGroupID(bytSiteID, bytGroupID))
        Assert.Equal(CByte(0), bytGroupID)
        WELLANIX.My.MySettings.Default.SelectedGroup = 9
        Using m As New Modal()
            ' With False as the last argument, the failure shows a box whose text begins with the
            ' given title.
            Assert.False(GetGroupID(bytSiteID, bytGroupID, "Title", False))
            Assert.Equal({"Title: Group ID Not Valid," & Chr(13) & "Set Current Group in Setups>Preferences"}, m.Seen)
        End Using
    End Sub

    ''' <summary>
    ''' Each row gives the input type, the typed text and whether it is valid, and for valid text
    ''' the stored number and the displayed text.
    ''' </summary>
    <Theory>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Time), "1:75", True, 215UI, "02:15")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Time), "5:300", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Temp), "120", True, 120UI, "120")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Temp), "12.5", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Level), "12.3", True, 123UI, "12.3")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Level), "12.34", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Level), "12.", True, 120UI, "12.0")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Level), "-5", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Level), "4000", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Vol), "125", True, 125UI, "125")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Vol), "1.25", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Numeric), "42", True, 42UI, "42")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_Numeric), "", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_10ths), "0.5", True, 5UI, "0.5")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_10ths), "1.55", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_10ths), "1.", True, 10UI, "1.0")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_10ths), "-1", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_10ths), "4000", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_100ths), "1.5", True, 150UI, "1.50")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_100ths), "1.555", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_100ths), "-1.5", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_100ths), "400", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_ms_as_whole_sec), "2.7", True, 2000UI, "2")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_ms_as_whole_sec), "2s", False, 0UI, "")>
    <InlineData(CInt(modFormat.E_InputTypes.IT_ms_as_whole_sec), "-2", False, 0UI, "")>
    Public Sub InputIsCheckedStoredAndDisplayedByType(intType As Integer, strInput As String, bValid As Boolean,
                                                      uiStored As UInteger, strShown As String)
        ' InlineData holds the enum as an Integer, so it is cast back here.
        Dim eType As modFormat.E_InputTypes = CType(intType, modFormat.E_InputTypes)
        ' Rows marked invalid end at this check.
        Assert.Equal(bValid, modFormat.F_InputValid(eType, strInput))
        If bValid Then
            ' '1:75' is stored as 215, which is two minutes fifteen seconds written as minutes
            ' times 100 plus seconds. '12.' as a level is stored as 120, in tenths, and '2.7' as
            ' whole seconds is stored as 2000, with the fraction dropped.
            Assert.Equal(uiStored, modFormat.Format_For_Storage(strInput, eType))
            ' Display pads to the type's decimals: level 120 shows as 12.0, hundredths 150 as 1.50
            ' and time 215 as 02:15.
            Assert.Equal(strShown, modFormat.Format_For_Display(uiStored, eType))
            ' The shown text parses back to the same stored value.
            Assert.Equal(uiStored, modFormat.Format_For_Storage(strShown, eType))
        End If
    End Sub

End Class
