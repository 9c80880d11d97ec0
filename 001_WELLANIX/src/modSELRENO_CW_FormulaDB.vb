Option Compare Text

Imports WELLANIX.modSELRENO

Partial Module modSELRENO_CW

#Region "Constants, Variables, and Enums"

#End Region


#Region "Load EEPROM Stored Formulas And Processes"

#End Region

#Region "Process-Specific Functions"

#End Region

#Region "MDB Database Creation and Initialization Procedures"
    ''' <summary>
    ''' Replaces the header of one formula or process. It deletes the existing row, then inserts a
    ''' fresh one built from FormulaHD. The primary key allows only one header per group and ID, so
    ''' the delete has to come first or the insert would collide. If foreign key enforcement is on
    ''' for the connection, this delete also cascades to that formula's or process's program lines
    ''' and step names.
    ''' </summary>
    Public Sub PutFormulaProcHD_DB(bytGroupID As Byte, bytID As Object, ByRef FormulaHD As ST_FormulaHD, ByVal eEO As EnumEditOptions)
        ' DESCRIPTION: This procedure writes the header of the indicated formula or process to the Database.
        '              WARNING: This procedure will erase the existing header of the indicated formula
        '              or process in the database

        Dim daMaster As New SQLite.SQLiteDataAdapter
        Dim dtMaster As New DataTable
        Dim daSlave As New SQLite.SQLiteDataAdapter
        Dim drSlave As DataRow
        ' The builder reads daSlave's SelectCommand, so GetInsertCommand can only be called after
        ' that command is set below.
        Dim cb As New SQLite.SQLiteCommandBuilder(daSlave)
        Dim strSQL As String

        Dim strType As String


        ' ESTABLISH TABLE TYPE
        strType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")

        ' UPDATE STATUS MESSAGE
        frmMenu.status.Text = "Saving " & strType & " Header to Database"
        ' The work runs on the UI thread, so the status label is repainted now rather than after
        ' the save finishes.
        frmMenu.Update()

        ' DELETE FORMULA OR PROCESS HEADER FROM DATABASE
        strSQL = "DELETE FROM " & strType & "HD WHERE GroupID = " & bytGroupID & " AND " & strType & " = @ID"
        daMaster.SelectCommand = New SQLite.SQLiteCommand(strSQL, modSELRENO_CW.cnSQLite)
        daMaster.SelectCommand.Parameters.AddWithValue("@ID", bytID)
        ExecuteSQL(daMaster)

        ' The header was just deleted, so this select returns no rows. It is run only so that
        ' dtMaster gets the table's columns and the builder can derive the insert.
        strSQL = "SELECT * FROM " & strType & "HD WHERE GroupID = " & bytGroupID & " AND " & strType & " = @ID"
        daSlave.SelectCommand = New SQLite.SQLiteCommand(strSQL, modSELRENO_CW.cnSQLite)
        daSlave.SelectCommand.Parameters.AddWithValue("@ID", bytID)
        dtMaster.Clear()
        daSlave.Fill(dtMaster)
        ' This must come after SelectCommand is assigned; the insert is generated from that
        ' query's table and columns.
        daSlave.InsertCommand = cb.GetInsertCommand

        ' CREATE BLANK RECORD
        drSlave = dtMaster.NewRow
        drSlave("GroupID") = bytGroupID
        drSlave(strType) = bytID
        drSlave("Name") = FormulaHD.strName
        drSlave("MaxCleanWeight") = FormulaHD.MaxCleanWeight
        drSlave("DryerFormula") = FormulaHD.FinishingData.DryerFormula
        drSlave("Notes") = FormulaHD.Notes
        drSlave("TimeStamp") = FormulaHD.TimeStamp
        drSlave("WetOutRatio") = FormulaHD.WetOutRatio
        drSlave("SoilFactor") = FormulaHD.SoilFactor
        drSlave("ExtractedWaterRetention") = FormulaHD.ExtractedWaterRetention

        ' ADD HEADER VALUES FOR GROUP TO DATATABLE
        dtMaster.Rows.Add(drSlave)

        ' SAVE HEADER VALUES TO DATABASE
        daSlave.Update(dtMaster)

        MenuReady()

    End Sub
    
    
    ''' <summary>
    ''' SQLite does not enforce the TinyInt range or the length of 30; larger numbers and longer
    ''' names are stored as given. The loaders below filter IDs by range for that reason.
    ''' </summary>
    Public Sub CreateFormulaHD_Table()
        ' DESCRIPTION: This procedure creates the Formula Header Table

        Dim daSQLite As New SQLite.SQLiteDataAdapter


        ' CREATE FORMULA HEADER TABLE
        daSQLite.SelectCommand = New SQLite.SQLiteCommand("
            CREATE TABLE FormulaHD (GroupID TinyInt NOT NULL, Formula TinyInt NOT NULL, Name national character(30) NOT NULL,
            MaxCleanWeight INTEGER NOT NULL, DryerFormula TinyInt NOT NULL, Notes TEXT NOT NULL, TimeStamp DATETIME NOT NULL,
            WetOutRatio REAL NOT NULL, SoilFactor REAL NOT NULL, ExtractedWaterRetention REAL NOT NULL,
            PRIMARY KEY (GroupID, Formula),
            FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)
            ", cnSQLite)
        ExecuteSQL(daSQLite)

    End Sub


    ''' <summary>
    ''' Each program line belongs to one header by (GroupID, Formula). With foreign keys enforced,
    ''' deleting or renumbering the header cascades to its lines.
    ''' </summary>
    Public Sub CreateFormulaTable()
        ' DESCRIPTION: This procedure creates the Formula Table

        Dim daSQLite As New SQLite.SQLiteDataAdapter

        ' CREATE FORMULA TABLE
        daSQLite.SelectCommand = New SQLite.SQLiteCommand("
          CREATE TABLE Formula (GroupID TinyInt NOT NULL,
          Formula TinyInt NOT NULL, Line TINYINT NOT NULL,
          Instruction SMALLINT NOT NULL,
          Param1 INTEGER NOT NULL, Param2 INTEGER NOT NULL, Param3 INTEGER NOT NULL,
          PRIMARY KEY (GroupID, Formula, Line),
          FOREIGN KEY (GroupID, Formula) REFERENCES FormulaHD (GroupID, Formula) ON DELETE CASCADE ON UPDATE CASCADE)
          ", cnSQLite)
        ExecuteSQL(daSQLite)

    End Sub


    ''' <summary>
    ''' Step names hang off the header the same way program lines do, and cascade with it.
    ''' </summary>
    Public Sub CreateFormulaStepsTable()
        ' DESCRIPTION: This procedure creates the Formula Step Names Table

        Dim daSQLite As New SQLite.SQLiteDataAdapter

        daSQLite.SelectCommand = New SQLite.SQLiteCommand("
          CREATE TABLE FormulaSteps (GroupID TinyInt NOT NULL,
          Formula TinyInt NOT NULL, Step TINYINT NOT NULL, Name national character(" & conFormulaNameLen & ") NOT NULL,
          PRIMARY KEY (GroupID, Formula, Step),
          FOREIGN KEY (GroupID, Formula) REFERENCES FormulaHD (GroupID, Formula) ON DELETE CASCADE ON UPDATE CASCADE)
          ", cnSQLite)
        ExecuteSQL(daSQLite)

    End Sub


    ''' <summary>
    ''' The same layout as FormulaHD, with Process as the ID column.
    ''' </summary>
    Public Sub CreateProcessHD_Table()
        ' DESCRIPTION: This procedure creates the Process Header Table

        Dim daSQLite As New SQLite.SQLiteDataAdapter

        ' CREATE PROCESS HEADER TABLE
        daSQLite.SelectCommand = New SQLite.SQLiteCommand("
          CREATE TABLE ProcessHD (GroupID TinyInt NOT NULL,
          Process TinyInt NOT NULL, Name national character(" & conFormulaNameLen & ") NOT NULL,
          MaxCleanWeight INTEGER NOT NULL, DryerFormula TinyInt NOT NULL, Notes TEXT NOT NULL, TimeStamp DATETIME NOT NULL,
          WetOutRatio REAL NOT NULL, SoilFactor REAL NOT NULL, ExtractedWaterRetention REAL NOT NULL,
          PRIMARY KEY (GroupID, Process),
          FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)", cnSQLite)
        ExecuteSQL(daSQLite)

    End Sub


    ''' <summary>
    ''' The same layout as the Formula table, keyed to ProcessHD.
    ''' </summary>
    Public Sub CreateProcessTable()
        ' DESCRIPTION: This procedure creates the Process Table

        Dim daSQLite As New SQLite.SQLiteDataAdapter

        ' CREATE PROCESS TABLE
        daSQLite.SelectCommand = New SQLite.SQLiteCommand("
          CREATE TABLE Process (GroupID TinyInt NOT NULL,
          Process TinyInt NOT NULL, Line TINYINT NOT NULL,
          Instruction SMALLINT NOT NULL,
          Param1 INTEGER NOT NULL, Param2 INTEGER NOT NULL, Param3 INTEGER NOT NULL,
          PRIMARY KEY (GroupID, Process, Line),
          FOREIGN KEY (GroupID, Process) REFERENCES ProcessHD (GroupID, Process) ON DELETE CASCADE ON UPDATE CASCADE)", cnSQLite)
        ExecuteSQL(daSQLite)

    End Sub


    ''' <summary>
    ''' The same layout as FormulaSteps, keyed to ProcessHD.
    ''' </summary>
    Public Sub CreateProcessStepsTable()
        ' DESCRIPTION: This procedure creates the Process Step Names Table

        Dim daSQLite As New SQLite.SQLiteDataAdapter

        daSQLite.SelectCommand = New SQLite.SQLiteCommand("
          CREATE TABLE ProcessSteps (GroupID TinyInt NOT NULL,
          Process TinyInt NOT NULL, Step TINYINT NOT NULL, Name national character(" & conFormulaNameLen & ") NOT NULL,
          PRIMARY KEY (GroupID, Process, Step),
          FOREIGN KEY (GroupID, Process) REFERENCES ProcessHD (GroupID, Process) ON DELETE CASCADE ON UPDATE CASCADE)", cnSQLite)
        ExecuteSQL(daSQLite)

    End Sub

    
    Public Function GetFormulaProcHDsDB(bytGroupID As Byte, eEO As EnumEditOptions) As ST_FormulaHD()
        ' DESCRIPTION: This procedure loads the database file, then reads the formula or process name
        '              and maximum cleaning weight for each formula or process from the header table

        Dim dt As New DataTable
        Dim da As New SQLite.SQLiteDataAdapter
        Dim strSQL As String
        Dim drSlave As DataRow
        Dim bytFoProID As Byte
        ' This gives 129 slots, 0 to 128, indexed directly by ID; for example, formula 5 goes to
        ' stFormulaHDs(5). Slot 0 and IDs with no row keep default values, with Nothing for the
        ' strings.
        Dim stFormulaHDs(conMaxFormulas) As ST_FormulaHD

        Dim strType As String


        ' ESTABLISH TABLE TYPE
        strType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")

        ' UPDATE STATUS MESSAGE
        frmMenu.status.Text = "Loading " & strType & " Headers from Database"
        frmMenu.Update()

        ' SELECT ALL RECORDS FROM FORMULA OR PROCESS HEADER TABLE
        strSQL = "SELECT * From " & strType & "HD WHERE(GroupID = " & bytGroupID & ")"

        dt.Clear()
        da.SelectCommand = New SQLite.SQLiteCommand(strSQL, cnSQLite)
        da.Fill(dt)

        ' READ FORMULA OR PROCESS NAMES AND SOME HEADER INFORMATION
        For Each drSlave In dt.Rows
            ' The range check keeps the index inside the array and the Byte assignment from
            ' overflowing. Rows with ID 0 or above 128 are skipped.
            If drSlave(strType) > 0 And drSlave(strType) <= conMaxFormulas Then
                bytFoProID = drSlave(strType)   ' READ FORMULA OR PROCESS ID NUMBER
                stFormulaHDs(bytFoProID).strName = drSlave("Name")
                stFormulaHDs(bytFoProID).MaxCleanWeight = drSlave("MaxCleanWeight")
                stFormulaHDs(bytFoProID).FinishingData.DryerFormula = drSlave("DryerFormula")
                stFormulaHDs(bytFoProID).Notes = drSlave("Notes")
                stFormulaHDs(bytFoProID).TimeStamp = drSlave("TimeStamp")
                stFormulaHDs(bytFoProID).WetOutRatio = drSlave("WetOutRatio")
                stFormulaHDs(bytFoProID).SoilFactor = drSlave("SoilFactor")
                stFormulaHDs(bytFoProID).ExtractedWaterRetention = drSlave("ExtractedWaterRetention")
            End If
        Next

        GetFormulaProcHDsDB = stFormulaHDs

        MenuReady()

    End Function


    Public Function GetFormulasDB(bytGroupID As Byte, eEO As EnumEditOptions) As ST_Formula(,)
        ' DESCRIPTION: This procedure loads the database file, then reads the formula or process information
        '              for all formulas or processes from the Formula or Process Table

        Dim dt As New DataTable
        Dim da As New SQLite.SQLiteDataAdapter
        Dim drSlave As DataRow
        Dim strSQL As String
        Dim stFormulas(conMaxFormulas, conMaxInst) As ST_Formula
        Dim bytFoProID As Byte
        Dim bytLine As Byte

        Dim strType As String


        ' ESTABLISH TABLE TYPE
        strType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")

        ' SELECT ALL RECORDS FROM OPEN FORMULA OR PROCESS TABLE
        strSQL = "SELECT * From " & strType & " WHERE(GroupID = " & bytGroupID & ")"
        da.SelectCommand = New SQLite.SQLiteCommand(strSQL, cnSQLite)
        dt.Clear()
        da.Fill(dt)

        ' UPDATE STATUS MESSAGE
        frmMenu.status.Text = "Loading " & IIf(eEO = EnumEditOptions.EO_Formulas, "Formulas ", "Processes ") & " from Database"
        frmMenu.Update()

        For Each drSlave In dt.Rows
            If drSlave(strType) > 0 And drSlave(strType) <= conMaxFormulas Then
                bytFoProID = drSlave(strType)
                If drSlave("Line") > 0 And drSlave("Line") <= conMaxInst Then
                    bytLine = drSlave("Line")
                    stFormulas(bytFoProID, bytLine).eInst = drSlave("Instruction")
                    stFormulas(bytFoProID, bytLine).intParam1 = drSlave("Param1")
                    stFormulas(bytFoProID, bytLine).intParam2 = drSlave("Param2")
                    stFormulas(bytFoProID, bytLine).intParam3 = drSlave("Param3")
                End If
            End If
        Next

        dt.Clear()
        GetFormulasDB = stFormulas

        MenuReady()

    End Function


    Public Function GetFormulasStepsDB(bytGroupID As Byte, eEO As EnumEditOptions) As ST_FormulaStep(,)
        ' DESCRIPTION: This procedure loads the step names of all formulas or processes from the database

        Dim dt As New DataTable
        Dim da As New SQLite.SQLiteDataAdapter
        ' There are 129 x 65 entries, indexed by ID and step 0 to 64. Step 0 and steps above 64
        ' are never filled.
        Dim stSteps(conMaxFormulas, conMaxSteps) As ST_FormulaStep
        Dim strSQL As String
        Dim bytFoProID As Byte
        Dim drSlave As DataRow
        Dim bytStep As Byte

        Dim strType As String


        ' ESTABLISH TABLE TYPE
        strType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")

        ' UPDATE STATUS MESSAGE
        frmMenu.status.Text = "Loading " & strType & " Step Names from Database"
        frmMenu.Update()

        ' SELECT STEP NAME RECORDS FOR ALL FORMULAS OR PROCESSES
        strSQL = "SELECT * From " & strType & "Steps WHERE(GroupID = " & bytGroupID & ")"

        dt.Clear()
        da.SelectCommand = New SQLite.SQLiteCommand(strSQL, cnSQLite)
        da.Fill(dt)


        ' READ STEP NAMES FOR ALL FORMULAS OR PROCESSES
        For Each drSlave In dt.Rows
            If drSlave(strType) > 0 And drSlave(strType) <= conMaxFormulas Then
                bytFoProID = drSlave(strType)
                ' Steps outside 1 to 64 are skipped so the index stays within the array and the
                ' Byte.
                If drSlave("Step") > 0 And drSlave("Step") <= conMaxSteps Then
                    bytStep = drSlave("Step")
                    stSteps(bytFoProID, bytStep).strName = drSlave("Name")
                End If
            End If
        Next

        dt.Clear()
        GetFormulasStepsDB = stSteps

        MenuReady()

    End Function
#End Region

#Region "Datagrid-Related Procedures"

#End Region

End Module
