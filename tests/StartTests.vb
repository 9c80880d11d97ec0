''' <summary>
''' Covers the start-up path against a real SQLite file: the default database that ConnectDB builds,
''' the stored-key check, UpdateDB's upgrade from older versions, the main menu's closing and the
''' name input box. Most tests call Fresh first, so each begins from a new default database and an
''' open cnSQLite. Modal answers the program's boxes in order and records them. Tests share one
''' connection and one settings object, so they run one at a time.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub DefaultDatabaseHasEveryTableAndGroupOneParameters()
        ' Fresh deletes the file and answers ConnectDB's prompt with "No", so a default database
        ' is built and then brought current by UpdateDB.
        Fresh()
        For Each strTable In {"RegionHD", "SiteInfo", "Machine", "GroupHD", "GroupDT", "FormulaHD", "Formula", "FormulaSteps",
                              "ProcessHD", "Process", "ProcessSteps", "Version", "FormulaHist", "AlarmHist", "ParamFC",
                              "ParamFC_Chem", "ParamFC_Fill", "ParamFC_Drain"}
            ' sqlite_master has one row per table name, so a count of 1 means the table exists.
            ' SQLite returns counts as Int64, hence 1L.
            Assert.Equal(1L, Scalar("SELECT count(*) FROM sqlite_master WHERE type='table' AND name='" & strTable & "'"))
        Next
        ' Version 9 is the highest version the update tests reach, so a fresh database must
        ' already be there.
        Assert.Equal(9L, Scalar("SELECT max(DB_Version) FROM Version"))
        Assert.Equal("New Laundry", Scalar("SELECT Name FROM SiteInfo WHERE ID = 1"))
        Assert.Equal("Default Washers", Scalar("SELECT Name FROM GroupHD WHERE ID = 1"))
        Assert.Equal(1L, Scalar("SELECT count(*) FROM ParamFC WHERE GroupID = 1"))
        Assert.Equal("Chem 3", Scalar("SELECT Name FROM ParamFC_Chem WHERE GroupID = 1 AND ChemID = 3"))
    End Sub

    <Fact>
    Public Sub WrongStoredKeyIsRefused()
        ' Both start at 0. Calling CheckKey twice and comparing checks that what it writes to its
        ' argument is the same from call to call, even when the key is refused.
        Dim lngSerial, lngAgain As Integer
        WELLANIX.My.MySettings.Default.StoredKey = "not a key"
        Assert.False(CheckKey(lngSerial))
        CheckKey(lngAgain)
        Assert.Equal(lngSerial, lngAgain)
    End Sub

    <Fact>
    Public Sub UpdateTakesVersion8ToVersion9()
        Fresh()
        For Each strColumn In {"VOC_PurgeSecs", "VOC_SteamPID_Gain", "VOC_SteamPID_IntegrationTime", "VOC_SteamPID_DerivativeTime",
                               "VOC_SteamPID_FilterTime", "VOC_CondenserPSI_Threshold"}
            ' Dropping these columns and setting DB_Version to 8 shapes the file as version 8, so
            ' UpdateDB must add them again.
            Scalar("ALTER TABLE ParamFC DROP COLUMN " & strColumn)
        Next
        Scalar("UPDATE Version SET DB_Version = 8")
        ' The single expected box shows that UpdateDB asks once, and that after "Yes" it runs its
        ' steps without further prompts.
        Using m As New Modal(Modal.Click("Yes"))
            UpdateDB()
            Assert.Equal({"Database Update: Database Not Current, Update Database?"}, m.Seen)
        End Using
        Assert.Equal(9L, Scalar("SELECT max(DB_Version) FROM Version"))
        ' ExecuteScalar would give DBNull for a NULL, so 0.0 shows the added column gets a default
        ' on the existing group-1 row.
        Assert.Equal(0.0, Scalar("SELECT VOC_CondenserPSI_Threshold FROM ParamFC WHERE GroupID = 1"))
    End Sub

    <Fact>
    Public Sub UpdateTakesVersion2ToVersion9KeepingSitesAndParameters()
        Fresh()
        ' Version 2: no RegionHD, SiteInfo without RegionID, and none of the columns later steps add.
        For Each strSQL In {"PRAGMA foreign_keys = OFF", "DROP TABLE RegionHD",
                            "CREATE TABLE SiteInfo_2 (ID TinyInt, Name national character(25) NOT NULL, Address1 national character(30) NOT NULL, " &
                            "Address2 national character(30) NOT NULL, City national character(20) NOT NULL, State national character(2) NOT NULL, " &
                            "ZipCode national character(5) NOT NULL, ZipExt national character(4) NOT NULL, PRIMARY KEY (ID))",
                            "INSERT INTO SiteInfo_2 SELECT ID, Name, Address1, Address2, City, State, ZipCode, ZipExt FROM SiteInfo",
                            "DROP TABLE SiteInfo", "ALTER TABLE SiteInfo_2 RENAME TO SiteInfo", "PRAGMA foreign_keys = ON",
                            "ALTER TABLE Process DROP COLUMN Param3", "ALTER TABLE GroupHD DROP COLUMN MachineType",
                            "UPDATE ParamFC SET MaxCleanWeight = 450", "UPDATE Version SET DB_Version = 2"}
            ' Foreign keys are off while RegionHD is dropped and SiteInfo is rebuilt without
            ' RegionID. MaxCleanWeight is set to 450 so the test can see that the update keeps
            ' existing values.
            Scalar(strSQL)
        Next
        For Each strColumn In {"AmountWeightPrompt", "LogOut", "TrenchLvlOk", "IgnoreTrenchSwLvl", "ThirdWaterOverrideSec", "VOC_PurgeSecs",
                               "VOC_SteamPID_Gain", "VOC_SteamPID_IntegrationTime", "VOC_SteamPID_DerivativeTime", "VOC_SteamPID_FilterTime", "VOC_CondenserPSI_Threshold"}
            ' These are dropped after the loop above so that ParamFC ends up without every column
            ' the later steps add.
            Scalar("ALTER TABLE ParamFC DROP COLUMN " & strColumn)
        Next
        Using m As New Modal(Modal.Click("Yes"))
            UpdateDB()
            Assert.Equal({"Database Update: Database Not Current, Update Database?"}, m.Seen)
        End Using
        Assert.Equal(9L, Scalar("SELECT max(DB_Version) FROM Version"))
        ' Filtering on RegionID = 1 shows the update creates RegionHD and attaches the existing
        ' site to region 1, keeping its name.
        Assert.Equal("New Laundry", Scalar("SELECT Name FROM SiteInfo WHERE ID = 1 AND RegionID = 1"))
        Assert.Equal("RegionHD", Scalar("SELECT ""table"" FROM pragma_foreign_key_list('SiteInfo') WHERE ""from"" = 'RegionID'"))
        Assert.Equal(450L, Scalar("SELECT MaxCleanWeight FROM ParamFC WHERE GroupID = 1"))
        ' 450 shows the old value survived; 300 is the value the update gives the LogOut column it
        ' adds back.
        Assert.Equal(300L, Scalar("SELECT LogOut FROM ParamFC WHERE GroupID = 1"))
    End Sub

    <Fact>
    Public Sub ExitCancelledByAWindowKeepsTheConnectionAndExitClosesIt()
        Fresh()
        ' The main window's closing, as a formula window's Cancel hands it on (Cancel already set), then as Exit.
        Dim miClosing = GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using frm As New frmMenu
            ' Cancel already True stands for another window refusing to close. The next query
            ' works only if the connection is still open.
            miClosing.Invoke(frm, {New FormClosingEventArgs(CloseReason.UserClosing, True)})
            Assert.Equal(1L, Scalar("SELECT count(*) FROM GroupHD"))
            miClosing.Invoke(frm, {New FormClosingEventArgs(CloseReason.UserClosing, False)})
        End Using
        ' Once closing is not cancelled, the menu closes cnSQLite. A later Fresh closes it again
        ' and reconnects.
        Assert.Equal(ConnectionState.Closed, cnSQLite.State)
    End Sub

    <Fact>
    Public Sub InputNameGivesTheTextOnOkAndNothingOnCancel()
        ' The default instance is used so that strName can still be read after ShowDialog returns.
        Dim frmName = WELLANIX.My.MyProject.Forms.frmInputName
        ' The first dialog gets "Dryers" typed and OK pressed; the second gets Cancel.
        Using New Modal(Modal.Type("Dryers"), Modal.Click("Cancel"))
            frmName.ShowDialog()
            Assert.Equal("Dryers", frmName.strName)
            ' Text is set before the second showing, so the empty result shows that Cancel clears
            ' strName even when the box holds text.
            frmName.txtName.Text = "Washers"
            frmName.ShowDialog()
            Assert.Equal("", frmName.strName)
        End Using
    End Sub

End Class
