' Holds the program's shared SQLite connection, limit constants for formula editing, and the
' routines that find, open, build and migrate the database, plus a loader for formula and process
' headers. ConnectDB opens the shared cnSQLite from one of three places: the saved settings path,
' a file the user picks through FindDB, or a new file in the application directory, which
' CreateTables then fills with every table. UpdateDB reads the Version table and moves the schema
' forward one step at a time until it reaches DB_VERSION, adding a Version row for each step. The
' Create*Table routines and GetFormulaProcHD_DB all run against cnSQLite, so ConnectDB must have
' opened it first. Option Compare Text makes string comparisons in this module case-insensitive.
Option Compare Text

Imports System.Data.SQLite

Partial Module modSELRENO_CW
    ''' <summary>
    ''' Connection shared by the whole module; ConnectDB replaces this initial connection string
    ''' before opening it, and every table routine and header query here uses it.
    ''' </summary>
    Public cnSQLite As New SQLiteConnection("Data Source=database.sqlite;Version=3;")
    ''' <summary>
    ''' Schema version this code expects. UpdateDB loops until the stored version reaches it, and
    ''' CreateTables writes it for new files. A new migration step needs this raised and a Case for
    ''' the previous value in UpdateDB.
    ''' </summary>
    Private Const DB_VERSION As Byte = 9

    ''' <summary>
    ''' Range limits for fill level and fill temperature, and upper or lower bounds for the wash,
    ''' spin-drain, extract and unload speeds.
    ''' </summary>
    Public Const conMaxFillLevel As Byte = 200
    Public Const conMinFillTemp As Byte = 0
    Public Const conMaxFillTemp As Byte = 200
    Public Const conMaxWashRPM As UShort = 40
    Public Const conMaxSpinDrainRPM As UShort = 100
    Public Const conMaxExtractRPM As UShort = 600
    Public Const conMinUnloadRPM As UShort = 1
    Public Const conMaxUnloadRPM As UShort = 30
    ''' <summary>
    ''' Selector values 0, 1 and 2 for quantity, ratio and level; the same three values are declared
    ''' again below at UShort width as SDO_QTY, SDO_RATIO and SDO_LEVEL.
    ''' </summary>
    Public Const conSDO_QTY As Byte = 0
    Public Const conSDO_RATIO As Byte = 1
    Public Const conSDO_LEVEL As Byte = 2

    ''' <summary>
    ''' Counts that size per-group collections: 16 chemicals, 4 fill parameters, 2 drain parameters,
    ''' 20 laundry classes and 64 steps.
    ''' </summary>
    Public Const conMaxChemicals As Byte = 16
    Public Const conMaxFillParams As Byte = 4
    Public Const conMaxDrainParams As Byte = 2
    Public Const conMaxLaundryClasses As Byte = 20
    Public Const conNUM_STEPS_G1 As Byte = 64
    Public Const SDO_QTY As UShort = 0
    Public Const SDO_RATIO As UShort = 1
    Public Const SDO_LEVEL As UShort = 2

    ''' <summary>
    ''' Module-level holder, so one copied formula or process stays available to any form until it
    ''' is overwritten.
    ''' </summary>
    Public FormulaProcClipboard As ST_FormulaPocClipboard

    ''' <summary>
    ''' Writes fixed deadband and option values into the caller's structure through ByRef. Because
    ''' no Return is given, the Boolean result is the default, False.
    ''' </summary>
    Function F_GetFC_StupsG1(ByRef FC_StupsG1 As ST_FC_SETUPS_G1) As Boolean

        FC_StupsG1.nTempLowerDeadband = 2
        FC_StupsG1.nTempUpperDeadband = 0
        FC_StupsG1.nOptWord1 = 0
    End Function
    ''' <summary>
    ''' Works on its own local connection to database.sqlite, which hides the module field of the
    ''' same name, so cnSQLite is left untouched. The relative path resolves against the current
    ''' working directory. FormulaHD is created and seeded only when sqlite_master shows no table of
    ''' that name.
    ''' </summary>
    Sub CreateSQLite()
        Dim cnSQLite As New SQLiteConnection("Data Source=database.sqlite;Version=3;")
        Dim command As SQLiteCommand
        Dim reader As SQLiteDataReader

        cnSQLite.Open()
        command = cnSQLite.CreateCommand
        ' Find table  Does it Exist?
        ' http://www.sqlite.org/faq.html Q: How do I list the tables/indices contained in an SQLite database
        command.CommandText = "SELECT count(*) FROM sqlite_master WHERE type='table' AND name='FormulaHD'"
        ' count(*) always yields one row, so a single Read followed by GetInt32(0) gives 0 when
        ' the table is absent and 1 when it exists.
        reader = command.ExecuteReader()
        reader.Read()
        Dim count As Integer = reader.GetInt32(0)
        ' The reader is closed before the same command object is reused for the statements below.
        reader.Close()
        If count = 0 Then
            ' Tables DO NOT Exists
            command.CommandText = "drop table IF EXISTS FormulaHD "
            command.ExecuteNonQuery()
            ' This connection string does not turn on foreign keys, so SQLite does not check the
            ' GroupHD reference when the demo rows go in.
            command.CommandText = "CREATE TABLE IF NOT EXISTS
            [FormulaHD] (
            [GroupID] INTEGER NOT NULL PRIMARY KEY,
            [Formula] NVARCHAR(2048) NOT NULL,
            [Name] NVARCHAR(30) NOT NULL,
            FOREIGN KEY (GroupID) REFERENCES GroupHD(ID))"
            command.ExecuteNonQuery()
            ' GroupID is the primary key, so these six inserts succeed only on the freshly created
            ' empty table, which is the only case in which this branch runs.
            command.CommandText = "INSERT INTO FormulaHD (GroupID, Formula, Name) VALUES (1, 'This is a Formula1 ', 'Demo Formula 1' );"
            command.ExecuteNonQuery()
            command.CommandText = "INSERT INTO FormulaHD (GroupID, Formula, Name) VALUES (2, 'This is a Formula 2', 'Demo Formula 2' );"
            command.ExecuteNonQuery()
            command.CommandText = "INSERT INTO FormulaHD (GroupID, Formula, Name) VALUES (3, 'This is a Formula 3', 'Demo Formula 3' );"
            command.ExecuteNonQuery()
            command.CommandText = "INSERT INTO FormulaHD (GroupID, Formula, Name) VALUES (4, 'This is a Formula 4', 'Demo Formula 4' );"
            command.ExecuteNonQuery()
            command.CommandText = "INSERT INTO FormulaHD (GroupID, Formula, Name) VALUES (5, 'This is a Formula 5', 'Demo Formula 5' );"
            command.ExecuteNonQuery()
            command.CommandText = "INSERT INTO FormulaHD (GroupID, Formula, Name) VALUES (6, 'This is a Formula 6', 'Demo Formula 6' );"
            command.ExecuteNonQuery()
        Else
            ' Data Base Exists
        End If
        cnSQLite.Close()
    End Sub
    ''' <summary>
    ''' Leaves cnSQLite open and calls MenuReady, or ends the process. Error opening, Cancel, or an
    ''' empty file choice each call End, so callers never see a half-connected state.
    ''' </summary>
    Public Sub ConnectDB()
        Dim strFilePath As String = ""

        eDataBaseType = E_DATA_BASE_TYPE.SqlCe3_5
        frmMenu.status.Text = "Connecting to Database"
        ' Update repaints the menu so the status text shows while the blocking open and dialogs
        ' run.
        frmMenu.Update()

        If System.IO.File.Exists(My.Settings.DB_Loc) = True Then
            ' foreign keys=true turns enforcement on for this connection, which the ON DELETE
            ' CASCADE clauses of the ParamFC tables depend on.
            cnSQLite.ConnectionString = "Version=3; foreign keys=true; Data Source =" & My.Settings.DB_Loc

            Try
                cnSQLite.Open()
            Catch ex As Exception
                ' After the message, End stops the whole application at once.
                MsgBox("Error Opening Database" & vbNewLine & ex.Message)
                End
            End Try

        Else
            'Locate the database
            Dim I As Integer = MsgBox("Yes- To Locate Existing Database" & vbCr &
                   "No- To Create Default Database" & vbCr &
                   "Cancel- To Exit",
                 MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Locate Database?")

            ' MsgBox returns a MsgBoxResult, held here as Integer; Yes browses for a file, No
            ' builds a new one, and Cancel quits.
            Select Case I
                Case MsgBoxResult.Yes
                    strFilePath = FindDB("")
                    ' FindDB gives "" when the dialog is cancelled.
                    If strFilePath = "" Then End
                    cnSQLite.ConnectionString = "Version=3; foreign keys=true; Data Source =" & strFilePath
                    Try
                        cnSQLite.Open()
                        ' The path is stored only after Open succeeds, so a file that fails to
                        ' open is never remembered.
                        My.Settings.DB_Loc = strFilePath
                    Catch ex As Exception
                        MsgBox("Error Opening Database" & vbNewLine & ex.Message)
                        End
                    End Try

                Case MsgBoxResult.No
                    ' SQLite creates the file on Open if it does not exist, giving an empty
                    ' database that CreateTables then fills.
                    strFilePath = My.Application.Info.DirectoryPath & "\WELLANIX.sqlite3"
                    cnSQLite.ConnectionString = "Persist Security Info = False; foreign keys=true; Data Source =" & strFilePath
                    Try
                        cnSQLite.Open()
                        My.Settings.DB_Loc = strFilePath

                    Catch ex As Exception
                        MsgBox("Error Opening Database" & vbNewLine & ex.Message)
                        End
                    End Try

                    ' Must Create Table
                    CreateTables()

                    ' Settings point at the new file, and the site and group selections reset to
                    ' 1. Save writes them at once, so the next start takes the File.Exists branch.
                    My.Settings.DB_Loc = strFilePath
                    My.Settings.SelectedSite = 1
                    My.Settings.SelectedGroup = 1
                    My.Settings.Save()
                Case MsgBoxResult.Cancel
                    End

            End Select
        End If


        ' Reached only on paths that did not End, so the menu status is reset after a successful
        ' connection.
        MenuReady()
    End Sub
    ''' <summary>
    ''' Builds WELLANIX.sqlite3 by copying the WELLANIX_Empty.sqlite3 template from the application
    ''' directory instead of running table DDL.
    ''' </summary>
    Private Sub CreateDatabase()

        Dim objFSO As Scripting.FileSystemObject
        Dim strSourcePath As String

        objFSO = New Scripting.FileSystemObject
        strSourcePath = My.Application.Info.DirectoryPath & "\WELLANIX_Empty.sqlite3"

        Try
            ' The last argument True overwrites an existing WELLANIX.sqlite3 with the empty
            ' template.
            objFSO.CopyFile(strSourcePath, My.Application.Info.DirectoryPath & "\WELLANIX.sqlite3", True)
        Catch ex As Exception
            ' Any exception from the copy is reported with this not-found text, and the
            ' application then ends.
            MsgBox(strSourcePath & "- File Not Found", vbCritical, "Error Creating Database")
            End
        End Try
    End Sub
    ''' <summary>
    ''' Shows an open dialog filtered to .sqlite3 files and returns the chosen path. Runtime errors
    ''' jump to L0 through On Error.
    ''' </summary>
    Public Function FindDB(InitialDirectory As String) As String
        Dim ofd As New OpenFileDialog
        Dim objFSO As Scripting.FileSystemObject

        objFSO = New Scripting.FileSystemObjectClass
        frmMenu.status.Text = "Locating to Database"
        frmMenu.Update()
        On Error GoTo L0

        ofd.Title = "Can't Find Database"
        ofd.Filter = "(*.sqlite3)|*.sqlite3"
        ofd.InitialDirectory = InitialDirectory
        ' The dialog result is not checked; FileName alone carries the outcome back to the caller.
        ofd.ShowDialog()
        Dim strPath As String = ofd.FileName
        frmMenu.status.Text = "Ready"
        Return strPath
L0:
        ' That one error number ends the program at once; any other error restores the menu status
        ' and returns strPath. If the error came before strPath was assigned, Nothing is returned,
        ' which VB's = treats as equal to "" in ConnectDB, so the program also ends there.
        If Err.Number = 32755 Then End
        MenuReady()
        Return strPath

    End Function
    ''' <summary>
    ''' Builds every table on a new, empty database. Referenced tables come first: Region before
    ''' SiteInfo, and GroupHD before GroupDT and the four ParamFC tables, which declare foreign keys
    ''' to it.
    ''' </summary>
    Private Sub CreateTables()
        ' Creates SQLite Tables if Files Does NOT Exists


        Dim da As New SQLiteDataAdapter

        frmMenu.status.Text = "Creating to Database"
        frmMenu.Update()

        CreateRegionTable()
        CreateSiteInfoTable()
        CreateMachineTable()
        CreateGroupHD_Table()
        CreateGroupDT_Table()
        CreateFormulaHD_Table()
        CreateFormulaTable()
        CreateFormulaStepsTable()
        CreateProcessHD_Table()
        CreateProcessTable()
        CreateProcessStepsTable()
        ' Writing DB_VERSION here means UpdateDB finds a new file already current and runs no
        ' migration steps.
        CreateVersionTable(DB_VERSION)
        CreateFormulaHistTable()
        CreateAlarmHistTable()
        CreateParamFC_Table()
        CreateParamFC_ChemTable()
        CreateParamFC_FillTable()
        CreateParamFC_DrainTable()

        Dim strXferInfo As String = ""

        ' Fills the fresh ParamFC tables for group 1 from XML found in the startup directory.
        GetFC_ParamFromXML(1, strXferInfo, Application.StartupPath)

        MenuReady()
    End Sub
    ''' <summary>
    ''' Called both while building a new database and by UpdateDB's step from version 0 to 1. It is
    ''' a plain CREATE TABLE, so SQLite rejects it if FormulaHist already exists.
    ''' </summary>
    Public Sub CreateFormulaHistTable()
        Dim da As New SQLiteDataAdapter

        ' The DDL travels as the adapter's SelectCommand, and ExecuteSQL runs it.
        da.SelectCommand = New SQLiteCommand _
          ("
          CREATE TABLE FormulaHist (" & "AmsNetID national character(" & conAmsNetID_Len & ") NOT NULL," & "
          FormulaID TinyInt NOT NULL, TimeStamp DateTime NOT NULL,
          Description SmallInt NOT NULL, Bags TinyInt NOT NULL,
          PRIMARY KEY (AmsNetID, FormulaID, TimeStamp))", cnSQLite)

        ExecuteSQL(da)
    End Sub
    ''' <summary>
    ''' One parameter row per group, keyed by GroupID and deleted with its GroupHD row. Column order
    ''' matters: UpdateDB's step to version 6 copies old rows with INSERT ... SELECT *, which
    ''' matches by position. New columns must go at the end, be listed in that step's drop list, and
    ''' get their own Case in UpdateDB.
    ''' </summary>
    Public Sub CreateParamFC_Table()
        Dim da As New SQLiteDataAdapter

        da.SelectCommand = New SQLiteCommand _
          ("
            CREATE TABLE ParamFC (GroupID TinyInt NOT NULL,
             ChemMinWaterLevel REAL NOT NULL,
             ExtractMaxWaterLevel REAL NOT NULL,
             SteamMinWaterLevel REAL NOT NULL,
             SteamPID_Gain REAL NOT NULL,
             SteamPID_IntegrationTime REAL NOT NULL,
             SteamPID_DerivativeTime REAL NOT NULL,
             SteamPID_FilterTime REAL NOT NULL,
             DrainPeriod REAL NOT NULL,
             DrainDuty REAL NOT NULL,
             LevelLowerDeadband REAL NOT NULL,
             LevelUpperDeadband REAL NOT NULL,
             LowLevelMaint INTEGER NOT NULL,
             FillWatchDog INTEGER NOT NULL,
             SteamWatchDog INTEGER NOT NULL,
             ChemWatchDog INTEGER NOT NULL,
             DrainWatchDog INTEGER NOT NULL,
             UnloadWatchDog INTEGER NOT NULL,
             AutoAckWarning INTEGER NOT NULL,
             MaxMaintFills INTEGER NOT NULL,
             MaxMaintSteams INTEGER NOT NULL,
             LvlSatisfied INTEGER NOT NULL,
             LevelSamples INTEGER NOT NULL,
             MaxCleanWeight INTEGER NOT NULL,
             SQLServerName national character(30) NOT NULL,
             SQLServerUserName national character(30) NOT NULL,
             SQLServerPassword national character(30) NOT NULL,
             SQLSeverdbName national character(30) NOT NULL,
             MaxFillLevel TinyInt NOT NULL,
             BalAttemptLimit TinyInt NOT NULL,
             ReverseDrains Bit NOT NULL,
             SteamSatisfyHoldTimer Bit NOT NULL,
             HoldChemTimers Bit NOT NULL,
             AmountWeightPrompt Bit NOT NULL,
             LogOut INTEGER NOT NULL,
             TrenchLvlOk INTEGER NOT NULL,
             IgnoreTrenchSwLvl REAL NOT NULL,
             ThirdWaterOverrideSec INTEGER NOT NULL,
             VOC_PurgeSecs INTEGER NOT NULL,
             VOC_SteamPID_Gain REAL NOT NULL,
             VOC_SteamPID_IntegrationTime REAL NOT NULL,
             VOC_SteamPID_DerivativeTime REAL NOT NULL,
             VOC_SteamPID_FilterTime REAL NOT NULL,
             VOC_CondenserPSI_Threshold REAL NOT NULL,
             PRIMARY KEY (GroupID),
             FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)
             ", cnSQLite)
        ExecuteSQL(da)


    End Sub
    ''' <summary>
    ''' One row per chemical per group; the composite key allows each ChemID once per GroupID.
    ''' </summary>
    Public Sub CreateParamFC_ChemTable()
        Dim da As New SQLiteDataAdapter

        da.SelectCommand = New SQLiteCommand _
          ("
            CREATE TABLE ParamFC_Chem (GroupID TinyInt NOT NULL,
             ChemID TinyInt NOT NULL,
             Installed Bit NOT NULL,
             Name national character(30) NOT NULL,
             UnitsPerSec REAL NOT NULL,
             Units national character(5) NOT NULL,
             DisableSteam Bit NOT NULL,
             PRIMARY KEY (GroupID, ChemID),
             FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)
             ", cnSQLite)
        ExecuteSQL(da)


    End Sub
    ''' <summary>
    ''' K_Factor has no declared type, so SQLite gives the column no type affinity and keeps each
    ''' value as supplied.
    ''' </summary>
    Public Sub CreateParamFC_FillTable()
        Dim da As New SQLiteDataAdapter

        da.SelectCommand = New SQLiteCommand _
          ("
            CREATE TABLE ParamFC_Fill (GroupID TinyInt NOT NULL,
             FillID TinyInt NOT NULL,
             Installed Bit NOT NULL,
             MeterInstalled Bit NOT NULL,
             K_Factor NOT NULL,
             PRIMARY KEY (GroupID, FillID),
             FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)
             ", cnSQLite)
        ExecuteSQL(da)


    End Sub
    ''' <summary>
    ''' One row per drain per group, holding only the installed flag.
    ''' </summary>
    Public Sub CreateParamFC_DrainTable()
        Dim da As New SQLiteDataAdapter

        da.SelectCommand = New SQLiteCommand _
          ("
            CREATE TABLE ParamFC_Drain (GroupID TinyInt NOT NULL,
             DrainID TinyInt NOT NULL,
             Installed Bit NOT NULL,
             PRIMARY KEY (GroupID, DrainID),
             FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)
             ", cnSQLite)
        ExecuteSQL(da)


    End Sub
    ''' <summary>
    ''' The last Version row, ordered by DB_Version, gives the current schema level; an empty table
    ''' counts as 0. Each pass of the loop runs one step, builds a new Version row for the next
    ''' level, stamps it with the application version, and inserts it. For example, stored version 7
    ''' gives two passes, 7 to 8 and 8 to 9, adds two rows, and stops at 9.
    ''' </summary>
    Public Sub UpdateDB()
        Dim dt As New DataTable, dtVersion As New DataTable
        Dim daVersion As New SQLiteDataAdapter
        Dim da As New SQLiteDataAdapter
        ' The command builder derives the INSERT used by daVersion.Update from the SELECT * query
        ' on Version.
        Dim sqlCB As New SQLiteCommandBuilder(daVersion)
        Dim drVersion As DataRow, byteVersion As Byte
        Dim bUpdate As Object = False, da2 As New SQLiteDataAdapter

        daVersion.SelectCommand = New SQLiteCommand("SELECT * FROM Version ORDER BY DB_Version", cnSQLite)
        daVersion.Fill(dtVersion)
        daVersion.InsertCommand = sqlCB.GetInsertCommand
        drVersion = dtVersion.NewRow
        If dtVersion.Rows.Count > 0 Then
            drVersion = dtVersion.Rows(dtVersion.Rows.Count - 1)
        Else
            drVersion = dtVersion.NewRow
            drVersion.Item("DB_Version") = 0
        End If
        While drVersion.Item("DB_Version") < DB_VERSION
            If Not bUpdate Then
                'Database Not Current
                If MsgBox("Database Not Current, Update Database?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Database Update") = MsgBoxResult.No Then Exit Sub
                bUpdate = True
            End If
            frmMenu.status.Text = "Updating Database"
            frmMenu.Update()

            ' Each Case handles the level just read and sets the next one, so a file several
            ' levels behind passes through every step in order.
            Select Case drVersion.Item("DB_Version")
                Case 0
                    ' From Version 0 to version 1
                    'Need to create new tables and modify existing tables
                    ' version 1 Table Creation and Updating Information.
                    drVersion = dtVersion.NewRow
                    drVersion.Item("DB_Version") = 1
                    CreateFormulaHistTable()
                Case 1
                    ' From Version 1 to version 2
                    drVersion = dtVersion.NewRow
                    drVersion.Item("DB_Version") = 2
                    'Update to Version 2
                    CreateAlarmHistTable()
                Case 2
                    drVersion = dtVersion.NewRow
                    'Update to Version 3
                    CreateRegionTable()
                    ' CreateRegionTable runs first so the new foreign key has a Region table to
                    ' point at. DEFAULT 1 gives every existing site region 1 and stays, as SQLite can
                    ' neither drop a default nor add a constraint to a table. It refuses a REFERENCES
                    ' column with a default while foreign keys are on, so they are off meanwhile.
                    da2.SelectCommand = New SQLiteCommand _
                        ("PRAGMA foreign_keys = OFF", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                      ("ALTER TABLE SiteInfo ADD RegionID INT DEFAULT 1 NOT NULL REFERENCES RegionHD (ID) ON DELETE CASCADE ON UPDATE CASCADE", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                        ("PRAGMA foreign_keys = ON", cnSQLite)
                    ExecuteSQL(da2)
                    drVersion.Item("DB_Version") = 3
                Case 3
                    drVersion = dtVersion.NewRow
                    'Update to Version 4
                    da2.SelectCommand = New SQLiteCommand _
                      ("ALTER TABLE Process ADD Param3 INTEGER DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    drVersion.Item("DB_Version") = 4
                Case 4
                    drVersion = dtVersion.NewRow
                    'Update to Version 5
                    da2.SelectCommand = New SQLiteCommand _
                      ("ALTER TABLE ParamFC ADD AmountWeightPrompt Bit DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                      ("ALTER TABLE ParamFC ADD LogOut INTEGER DEFAULT 300 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    drVersion.Item("DB_Version") = 5
                Case 5
                    ' Rebuilds ParamFC by renaming the old table, creating the new one and copying
                    ' the rows across.
                    drVersion = dtVersion.NewRow
                    'Update to Version 6
                    'Need to copy Data from ParamFC_5 into ParamFC after all columns have been added
                    da2.SelectCommand = New SQLiteCommand _
              ("ALTER TABLE ParamFC RENAME TO ParamFC_5", cnSQLite)
                    ExecuteSQL(da2)
                    ' Create Table ParamFC
                    CreateParamFC_Table()
                    ' CreateParamFC_Table gives the version 9 columns. Those that the steps to
                    ' versions 7 and 9 add are dropped again, so the copy below matches.
                    For Each strColumn As String In {"TrenchLvlOk", "IgnoreTrenchSwLvl", "ThirdWaterOverrideSec", "VOC_PurgeSecs", "VOC_SteamPID_Gain",
                                                     "VOC_SteamPID_IntegrationTime", "VOC_SteamPID_DerivativeTime", "VOC_SteamPID_FilterTime", "VOC_CondenserPSI_Threshold"}
                        da2.SelectCommand = New SQLiteCommand("ALTER TABLE ParamFC DROP COLUMN " & strColumn, cnSQLite)
                        ExecuteSQL(da2)
                    Next
                    ' SELECT * copies by position, so after the drops ParamFC must have the same
                    ' column count and order as ParamFC_5. ParamFC_5 stays in the file after the
                    ' copy.
                    da2.SelectCommand = New SQLiteCommand _
                      ("INSERT INTO ParamFC SELECT * FROM ParamFC_5", cnSQLite)
                    ExecuteSQL(da2)
                    drVersion.Item("DB_Version") = 6
                Case 6
                    drVersion = dtVersion.NewRow
                    'Update to Version 7
                    ' Add trenches 
                    da2.SelectCommand = New SQLiteCommand _
              ("ALTER TABLE ParamFC ADD TrenchLvlOk INTEGER DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
              ("ALTER TABLE ParamFC ADD IgnoreTrenchSwLvl REAL DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
              ("ALTER TABLE ParamFC ADD ThirdWaterOverrideSec INTEGER DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    drVersion.Item("DB_Version") = 7
                Case 7
                    drVersion = dtVersion.NewRow
                    'Update to Version 8
                    ' Add Machine Type to GroupHD table
                    da2.SelectCommand = New SQLiteCommand _
              ("ALTER TABLE GroupHD ADD MachineType TinyInt DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    drVersion.Item("DB_Version") = 8

                Case 8
                    drVersion = dtVersion.NewRow
                    'Update to Version 9
                    ' Add VOC FC parameters to ParamFC table

                    da2.SelectCommand = New SQLiteCommand _
                     ("ALTER TABLE ParamFC ADD VOC_PurgeSecs INTEGER DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                     ("ALTER TABLE ParamFC ADD VOC_SteamPID_Gain REAL DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                     ("ALTER TABLE ParamFC ADD VOC_SteamPID_IntegrationTime REAL DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                     ("ALTER TABLE ParamFC ADD VOC_SteamPID_DerivativeTime REAL DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                     ("ALTER TABLE ParamFC ADD VOC_SteamPID_FilterTime REAL DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)
                    da2.SelectCommand = New SQLiteCommand _
                     ("ALTER TABLE ParamFC ADD VOC_CondenserPSI_Threshold REAL DEFAULT 0 NOT NULL", cnSQLite)
                    ExecuteSQL(da2)

                    drVersion.Item("DB_Version") = 9


                Case Else
                    ' Error Version Greater than Current version.
                    drVersion = dtVersion.NewRow
                    drVersion.Item("DB_Version") = DB_VERSION
            End Select

            ' Every Version row records the application version that performed that step.
            drVersion.Item("Major") = My.Application.Info.Version.Major
            drVersion.Item("Minor") = My.Application.Info.Version.Minor
            drVersion.Item("Revision") = My.Application.Info.Version.Revision
            drVersion.Item("Build") = My.Application.Info.Version.Build
            ' Only the newly added row has Added state, so Update inserts just that row and leaves
            ' earlier history rows untouched.
            dtVersion.Rows.Add(drVersion)
            daVersion.Update(dtVersion)

        End While
        ' Reached only when the loop has brought the file to DB_VERSION or it was already there,
        ' not when the update was declined.
        MenuReady()
    End Sub


    ''' <summary>
    ''' Selects FormulaHD with key column Formula when eEO is EO_Formulas, and ProcessHD with key
    ''' column Process for any other option. The first matching row is copied into the returned
    ''' structure; with no match, placeholder values are returned instead.
    ''' </summary>
    Public Function GetFormulaProcHD_DB(bytID As Byte, bytGroupID As Byte, eEO As EnumEditOptions) As ST_FormulaHD
        ' Gets a Formula/Process Header from Database.
        ' On Success, udtFormula HD will be Filled In.
        Dim udtFormulaProcHD As ST_FormulaHD
        Dim strCommand As String


        Dim dt As New DataTable
        Dim da As New SQLiteDataAdapter
        Dim strTable As String


        ' IIf evaluates both strings and returns Object, which is converted to String on
        ' assignment.
        strTable = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")


        frmMenu.status.Text = "Loading " & strTable & " Header from Database"
        frmMenu.Update()
        'Get the Formula Header Information.
        strCommand = "SELECT * From " & strTable & "HD WHERE" & "(GroupID = " & bytGroupID & " AND " & strTable & " = " & bytID & ")"
        'Get the recordset.

        dt.Clear()
        ' Byte values are concatenated into the SQL, so only digits reach the text. For example,
        ' EO_Formulas, group 2 and id 5 give "SELECT * From FormulaHD WHERE(GroupID = 2 AND
        ' Formula = 5)".
        da.SelectCommand = New SQLiteCommand(strCommand, cnSQLite)
        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            With udtFormulaProcHD
                .strName = dt.Rows(0).Item("Name")
                .MaxCleanWeight = dt.Rows(0).Item("MaxCleanWeight")
                .FinishingData.DryerFormula = dt.Rows(0).Item("DryerFormula")
                .Notes = dt.Rows(0).Item("Notes")
                .TimeStamp = dt.Rows(0).Item("TimeStamp")
                .WetOutRatio = dt.Rows(0).Item("WetOutRatio")
                .SoilFactor = dt.Rows(0).Item("SoilFactor")
                .ExtractedWaterRetention = dt.Rows(0).Item("ExtractedWaterRetention")
            End With
        Else
            ' So Such Formula or Process
            With udtFormulaProcHD
                ' Placeholder header: the name "Name Empty", zeros, an empty note and a fixed
                ' timestamp literal, so callers get a usable structure even when no row exists.
                .strName = "Name Empty"
                .MaxCleanWeight = 0
                .FinishingData.DryerFormula = 0
                .Notes = ""
                .TimeStamp = #1974-07-10 7:10:24#
                .WetOutRatio = 0
                .SoilFactor = 0
                .ExtractedWaterRetention = 0
            End With

        End If
        ' Resets the menu status that was set to the loading message above.
        MenuReady()
        Return udtFormulaProcHD

    End Function
End Module
