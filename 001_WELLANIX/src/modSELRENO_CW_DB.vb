' Saves a group's formula control settings into four SQLite tables (ParamFC, ParamFC_Chem,
' ParamFC_Fill, ParamFC_Drain), and exports a group's formulas or processes as a binary
' instruction file plus an XML parameter file. Each Put function deletes the group's rows, then
' runs a SELECT that returns an empty table carrying only the column schema, builds new rows from
' ST_ParamFC, and lets a command builder generate the INSERT. The four Put functions each set
' their own slice of frmMenu's progress bar (0-100, 50-85, 85-95, 95-100), and these slices run on
' in that order. Only the drain function calls MenuReady. CreateFormulasAsFiles reads headers,
' instructions and steps for a group picked through GetGroupID, and appends a result line to
' strXferInfo.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SQLite
Imports System.IO.File
Imports System.Reflection.Assembly
Imports System.Web

Partial Module modSELRENO_CW

#Region "DB Puts"
    '********************************************************************************
    ' Function: 	PutFC_ParamDB
    '
    ' Description:  Replaces the existing formula control parameters of a group
    '
    ' Parameters:   bytGroupID, byte containing the group number
    '*******************************************************************************
    Public Function PutFC_ParamDB(ByVal bytGroupID As Byte, ByRef ParamFC As ST_ParamFC) As Boolean
        'Inserts / Replaces records in the ParamFC table
        '   SEE SQLite Manager for table definition
        Dim daFunc As New SQLiteDataAdapter
        Dim dtFunc As New DataTable
        Dim daSendFC As New SQLiteDataAdapter
        Dim drFC As DataRow
        Dim GroupHD As ST_GroupHD
        ' The builder is bound to daSendFC now but reads daSendFC.SelectCommand only when
        ' GetInsertCommand runs, so the SELECT must be assigned before that call.
        Dim sqlBuilder_Current As New SQLiteCommandBuilder(daSendFC)
        Dim strSQL As String

        Try
            ' Setting the status text and calling Update repaints the form before the blocking
            ' database work starts.
            frmMenu.status.Text = "Saving Formula Control Parameters to Database"
            frmMenu.Update()

            'NOTE: this works in SQLite but may have to change in SQL server
            strSQL = "DELETE FROM ParamFC WHERE (GroupID = " & bytGroupID & ")"
            ' ExecuteSQL is handed an adapter, so the DELETE travels in the adapter's
            ' SelectCommand slot.
            daFunc.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            '------ remove the existing record in prep for new data
            ExecuteSQL(daFunc)

            ' The DELETE has just removed every row for this group, so this SELECT returns no
            ' rows. Fill therefore yields an empty table that holds only ParamFC's columns, which
            ' NewRow and the command builder need.
            strSQL = "SELECT * FROM ParamFC WHERE (GroupID = " & bytGroupID & ")"
            daSendFC.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            dtFunc.Clear()
            daSendFC.Fill(dtFunc)

            daSendFC.InsertCommand = sqlBuilder_Current.GetInsertCommand

            '------ Only 1 record
            daSendFC.UpdateCommand = sqlBuilder_Current.GetUpdateCommand

            ' The group header is read here for its MachineType, which decides the ReverseDrains
            ' value below.
            GetGroupHD(bytGroupID, GroupHD, True)

            With frmMenu.progressBarStrip
                ' This function owns the whole 0-100 range of the bar. The chemical, fill and
                ' drain saves later narrow it to their own slices.
                .Minimum = 0 : .Maximum = 100 : .Value = .Minimum
            End With

            frmMenu.progressBarStrip.Value = 1
            drFC = dtFunc.NewRow()

            drFC.Item("GroupID") = bytGroupID
            With ParamFC
                drFC.Item("ChemMinWaterLevel") = .ChemMinWaterLevel
                drFC.Item("ExtractMaxWaterLevel") = .ExtractMaxWaterLevel
                drFC.Item("SteamMinWaterLevel") = .SteamMinWaterLevel
                drFC.Item("SteamPID_Gain") = .SteamPID_Param.Gain
                drFC.Item("SteamPID_IntegrationTime") = .SteamPID_Param.IntegrationTime
                drFC.Item("SteamPID_DerivativeTime") = .SteamPID_Param.DerivativeTime
                ' The filter time column is always stored as 0 and is not taken from ParamFC. The
                ' VOC filter time below is handled the same way.
                drFC.Item("SteamPID_FilterTime") = 0
                drFC.Item("DrainPeriod") = .DrainPeriod
                drFC.Item("DrainDuty") = .DrainDuty
                drFC.Item("LevelLowerDeadband") = .LevelLowerDeadband
                drFC.Item("LevelUpperDeadband") = .LevelUpperDeadband
                drFC.Item("LowLevelMaint") = .LowLevelMaint
                drFC.Item("FillWatchDog") = .FillWatchDog
                drFC.Item("SteamWatchDog") = .SteamWatchDog
                drFC.Item("ChemWatchDog") = .ChemWatchDog
                drFC.Item("DrainWatchDog") = .DrainWatchDog
                drFC.Item("UnloadWatchDog") = .UnloadWatchDog
                drFC.Item("AutoAckWarning") = .AutoAckWarning
                drFC.Item("MaxMaintFills") = .MaxMaintFills
                drFC.Item("MaxMaintSteams") = .MaxMaintSteams
                drFC.Item("LvlSatisfied") = .LvlSatisfied
                drFC.Item("LevelSamples") = .LevelSamples
                drFC.Item("MaxCleanWeight") = .MaxCleanWeight
                drFC.Item("SQLServerName") = .SQLServerName
                drFC.Item("SQLServerUserName") = .SQLServerUserName
                drFC.Item("SQLServerPassword") = .SQLServerPassword
                drFC.Item("SQLSeverdbName") = .SQLSeverdbName
                drFC.Item("MaxFillLevel") = .MaxFillLevel
                drFC.Item("BalAttemptLimit") = .BalAttemptLimit
                ' On VOC machines ReverseDrains is always stored as False, whatever ParamFC holds.
                If GroupHD.MachineType = E_MACHINE_TYPES.MT_VOC Then
                    drFC.Item("ReverseDrains") = False
                Else
                    drFC.Item("ReverseDrains") = .ReverseDrains
                End If
                drFC.Item("SteamSatisfyHoldTimer") = .SteamSatisfyHoldTimer
                drFC.Item("HoldChemTimers") = .HoldChemTimers
                drFC.Item("AmountWeightPrompt") = .AmountWeightPrompt
                drFC.Item("LogOut") = .LogOut
                drFC.Item("TrenchLvlOk") = .TrenchLvlOk
                drFC.Item("IgnoreTrenchSwLvl") = .IgnoreTrenchSwLvl
                drFC.Item("ThirdWaterOverrideSec") = .ThirdWaterOverrideSec
                drFC.Item("VOC_PurgeSecs") = .VOC_PurgeSecs
                drFC.Item("VOC_SteamPID_Gain") = .VOC_SteamPID_Param.Gain
                drFC.Item("VOC_SteamPID_IntegrationTime") = .VOC_SteamPID_Param.IntegrationTime
                drFC.Item("VOC_SteamPID_DerivativeTime") = .VOC_SteamPID_Param.DerivativeTime
                drFC.Item("VOC_SteamPID_FilterTime") = 0
                drFC.Item("VOC_CondenserPSI_Threshold") = .VOC_CondenserPSI_Threshold
            End With

            ' The row enters the table in the Added state, so the Update call sends it through the
            ' generated INSERT.
            dtFunc.Rows.Add(drFC)

            frmMenu.progressBarStrip.Value = 50

            ' The INSERT runs here. If it throws, the DELETE above has already been executed and
            ' this function does not restore the old rows.
            daSendFC.Update(dtFunc)

        Catch ex As Exception
            ' Errors are shown to the operator and reported as a False return rather than
            ' rethrown. The progress bar stays wherever it stopped.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Put Formula Control Paramters DB")
            PutFC_ParamDB = False
            Exit Function
        Finally

        End Try

        Return True
    End Function

    '********************************************************************************
    ' Function: 	PutFC_ParamChemDB
    '
    ' Description:  Replaces the existing formula control chemical parameters of a group
    '
    ' Parameters:   bytGroupID, byte containing the group number
    '*******************************************************************************
    Public Function PutFC_ParamChemDB(ByVal bytGroupID As Byte, ByRef ParamFC As ST_ParamFC) As Boolean
        'Inserts / Replaces records in the ParamFC_Chem table
        '   SEE SQLite Manager for table definition
        Dim daFunc As New SQLiteDataAdapter
        Dim dtFunc As New DataTable
        Dim daSendFC As New SQLiteDataAdapter
        Dim drFC As DataRow
        Dim sqlBuilder_Current As New SQLiteCommandBuilder(daSendFC)
        Dim strSQL As String
        Dim i As Integer

        Try
            frmMenu.status.Text = "Saving Formula Control Chemical Parameters to Database"
            frmMenu.Update()

            'NOTE: this works in SQLite but may have to change in SQL server
            strSQL = "DELETE FROM ParamFC_Chem WHERE (GroupID = " & bytGroupID & ")"
            daFunc.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            '------ remove the existing record in prep for new data
            ExecuteSQL(daFunc)

            strSQL = "SELECT * FROM ParamFC_Chem WHERE (GroupID = " & bytGroupID & ")"
            daSendFC.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            dtFunc.Clear()
            daSendFC.Fill(dtFunc)

            daSendFC.InsertCommand = sqlBuilder_Current.GetInsertCommand

            '------ Only 1 record
            daSendFC.UpdateCommand = sqlBuilder_Current.GetUpdateCommand

            With frmMenu.progressBarStrip
                ' The range starts at 50, where PutFC_ParamDB left the bar, so the two saves show
                ' as one continuous bar.
                .Minimum = 50
                .Maximum = 85
                .Value = frmMenu.progressBarStrip.Minimum
            End With

            With frmMenu.progressBarStrip
                .Value = .Minimum
            End With

            ' One row is written per chemical, with ChemID running 1 to conMaxChemicals and
            ' ChemParam indexed from 1. The bar value is (Maximum - Minimum) * i / conMaxChemicals
            ' + Minimum. At the last chemical that gives 35 + 50 = 85. Halfway it gives 67.5,
            ' which CInt rounds to even as 68.
            For i = 1 To conMaxChemicals
                drFC = dtFunc.NewRow()

                drFC.Item("GroupID") = bytGroupID
                drFC.Item("ChemID") = i

                drFC.Item("Installed") = ParamFC.ChemParam(i).Installed
                drFC.Item("Name") = ParamFC.ChemParam(i).Name
                drFC.Item("UnitsPerSec") = ParamFC.ChemParam(i).UnitsPerSec
                drFC.Item("Units") = ParamFC.ChemParam(i).Units
                drFC.Item("DisableSteam") = ParamFC.ChemParam(i).DisableSteam
                dtFunc.Rows.Add(drFC)

                'progress bar only updates for every 16th the bar size
                frmMenu.progressBarStrip.Value = CInt((frmMenu.progressBarStrip.Maximum - frmMenu.progressBarStrip.Minimum) * i / conMaxChemicals + frmMenu.progressBarStrip.Minimum)
            Next i

            ' A single Update inserts every chemical row built in the loop.
            daSendFC.Update(dtFunc)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Put Formula Control Chemical Param to DB")
            PutFC_ParamChemDB = False
            Exit Function
        Finally

        End Try

        Return True
    End Function

    '********************************************************************************
    ' Function: 	PutFC_ParamFillDB
    '
    ' Description:  Replaces the existing formula control fill parameters of a group
    '
    ' Parameters:   bytGroupID, byte containing the group number
    '*******************************************************************************
    Public Function PutFC_ParamFillDB(ByVal bytGroupID As Byte, ByRef ParamFC As ST_ParamFC) As Boolean
        'Inserts / Replaces records in the ParamFC_Fill table
        '   SEE SQLite Manager for table definition
        Dim daFunc As New SQLiteDataAdapter
        Dim dtFunc As New DataTable
        Dim daSendFC As New SQLiteDataAdapter
        Dim drFC As DataRow
        Dim sqlBuilder_Current As New SQLiteCommandBuilder(daSendFC)
        Dim strSQL As String
        Dim i As Integer

        Try
            frmMenu.status.Text = "Saving Formula Control Fill Parameters to Database"
            frmMenu.Update()

            'NOTE: this works in SQLite but may have to change in SQL server
            strSQL = "DELETE FROM ParamFC_Fill WHERE (GroupID = " & bytGroupID & ")"
            daFunc.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            '------ remove the existing record in prep for new data
            ExecuteSQL(daFunc)

            strSQL = "SELECT * FROM ParamFC_Fill WHERE (GroupID = " & bytGroupID & ")"
            daSendFC.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            dtFunc.Clear()
            daSendFC.Fill(dtFunc)

            daSendFC.InsertCommand = sqlBuilder_Current.GetInsertCommand

            '------ Only 1 record
            daSendFC.UpdateCommand = sqlBuilder_Current.GetUpdateCommand

            With frmMenu.progressBarStrip
                ' This slice continues from the 85 where the chemical save ended.
                .Minimum = 85
                .Maximum = 95
                .Value = frmMenu.progressBarStrip.Minimum
            End With

            With frmMenu.progressBarStrip
                .Value = .Minimum
            End With

            ' One row is written per fill, with FillID running from 1 and FillParam indexed from
            ' 1. The bar uses a fixed divisor of 4, not conMaxFillParams. For i = 1 that gives 10
            ' * 1 / 4 + 85 = 87.5, which rounds to 88. It reaches 90 at i = 2 and 95 at i = 4.
            For i = 1 To conMaxFillParams
                drFC = dtFunc.NewRow()

                drFC.Item("GroupID") = bytGroupID
                drFC.Item("FillID") = i

                drFC.Item("Installed") = ParamFC.FillParam(i).Installed
                drFC.Item("MeterInstalled") = ParamFC.FillParam(i).MeterInstalled

                drFC.Item("K_Factor") = ParamFC.FillParam(i).K_Factor

                dtFunc.Rows.Add(drFC)

                'progress bar only updates for every 4th the bar size
                frmMenu.progressBarStrip.Value = CInt((frmMenu.progressBarStrip.Maximum - frmMenu.progressBarStrip.Minimum) * i / 4 + frmMenu.progressBarStrip.Minimum)
            Next i

            ' All fill rows are inserted in this one call.
            daSendFC.Update(dtFunc)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Put Formula Control Fill Param to DB")
            PutFC_ParamFillDB = False
            Exit Function
        Finally

        End Try

        Return True
    End Function

    '********************************************************************************
    ' Function: 	PutFC_ParamDrainDB
    '
    ' Description:  Replaces the existing formula control drain parameters of a group
    '
    ' Parameters:   bytGroupID, byte containing the group number
    '*******************************************************************************
    Public Function PutFC_ParamDrainDB(ByVal bytGroupID As Byte, ByRef ParamFC As ST_ParamFC) As Boolean
        'Inserts / Replaces records in the ParamFC_Drain table
        '   SEE SQLite Manager for table definition
        Dim daFunc As New SQLiteDataAdapter
        Dim dtFunc As New DataTable
        Dim daSendFC As New SQLiteDataAdapter
        Dim drFC As DataRow
        Dim sqlBuilder_Current As New SQLiteCommandBuilder(daSendFC)
        Dim strSQL As String
        Dim i As Integer
        Dim GroupHD As ST_GroupHD

        ' This header read sits outside the Try, so an exception raised by it is not handled by
        ' this function's message box.
        GetGroupHD(bytGroupID, GroupHD, True)


        Try
            frmMenu.status.Text = "Saving Formula Control Drain Parameters to Database"
            frmMenu.Update()

            'NOTE: this works in SQLite but may have to change in SQL server
            strSQL = "DELETE FROM ParamFC_Drain WHERE (GroupID = " & bytGroupID & ")"
            daFunc.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            '------ remove the existing record in prep for new data
            ExecuteSQL(daFunc)

            strSQL = "SELECT * FROM ParamFC_Drain WHERE (GroupID = " & bytGroupID & ")"
            daSendFC.SelectCommand = New SQLiteCommand(strSQL, cnSQLite)

            dtFunc.Clear()
            daSendFC.Fill(dtFunc)

            daSendFC.InsertCommand = sqlBuilder_Current.GetInsertCommand

            '------ Only 1 record
            daSendFC.UpdateCommand = sqlBuilder_Current.GetUpdateCommand

            With frmMenu.progressBarStrip
                ' This is the last slice of the bar, ending at 100.
                .Minimum = 95
                .Maximum = 100
                .Value = frmMenu.progressBarStrip.Minimum
            End With

            With frmMenu.progressBarStrip
                .Value = .Minimum
            End With


            ' One row is written per drain, with DrainID from 1. The bar divides by 2, so i = 1
            ' gives 5 * 1 / 2 + 95 = 97.5, rounded to 98, and i = 2 gives 100.
            For i = 1 To conMaxDrainParams
                drFC = dtFunc.NewRow()

                drFC.Item("GroupID") = bytGroupID
                drFC.Item("DrainID") = i

                ' On VOC machines only drain 1 is stored as installed and every other drain as not
                ' installed, regardless of ParamFC.
                If GroupHD.MachineType = E_MACHINE_TYPES.MT_VOC Then
                    drFC.Item("Installed") = (i = 1)
                Else
                    drFC.Item("Installed") = ParamFC.DrainParam(i).Installed
                End If

                dtFunc.Rows.Add(drFC)

                'progress bar only updates for every half the bar size
                frmMenu.progressBarStrip.Value = CInt((frmMenu.progressBarStrip.Maximum - frmMenu.progressBarStrip.Minimum) * i / 2 + frmMenu.progressBarStrip.Minimum)
            Next i

            daSendFC.Update(dtFunc)

            ' MenuReady is reached only after a successful drain save. The error path returns
            ' without calling it.
            MenuReady()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Put Formula Control Drain Param to DB")
            PutFC_ParamDrainDB = False
            Exit Function
        Finally

        End Try

        Return True
    End Function
#End Region

    '********************************************************************************
    ' Function: 	CreateFormulasAsFiles
    '
    ' Description:  creates the formula files used by the formulator
    '
    ' Parameters:   n/a
    '*******************************************************************************
    Public Function CreateFormulasAsFiles(ByVal eEO As EnumEditOptions, ByRef strXferInfo As String, ByVal FilePath As String) As Boolean
        ' These arrays are replaced by the results of the three database reads below before any of
        ' them is used.
        Dim Formulas(conMaxFormulas) As ST_FormulaHD
        Dim Formula(conMaxFormulas, conMaxInst) As ST_Formula
        Dim FormulaStep(conMaxFormulas, conMaxSteps) As ST_FormulaStep
        Dim strFileName As String
        Dim bytGroupID As Byte
        Dim bytSiteID As Byte
        Dim dblUnixTime As Double
        Dim EditOptions As String

        ' This label feeds the status text, the error box title and the transfer summary.
        EditOptions = IIf(eEO = EnumEditOptions.EO_Formulas, "Formulas", "Processes")

        ' When no group is chosen, nothing is written and strXferInfo is left unchanged. The
        ' function then returns its default value of False.
        If GetGroupID(bytSiteID, bytGroupID, "Transfer Utility", False) Then
            Formulas = GetFormulaProcHDsDB(bytGroupID, eEO)
            Formula = GetFormulasDB(bytGroupID, eEO)
            FormulaStep = GetFormulasStepsDB(bytGroupID, eEO)

            ' Both writers are declared outside the Try so the Finally block can close whichever
            ' of them was opened.
            Dim binWriter As System.IO.BinaryWriter = Nothing, m_streamWriter As System.IO.StreamWriter = Nothing
            Try
                ' CreateDirectory also creates any missing parent folders of FilePath.
                If Not System.IO.Directory.Exists(FilePath) Then
                    System.IO.Directory.CreateDirectory(FilePath)
                End If

                ' FileMode.Create overwrites an existing file of the same name. The file names
                ' differ between the formula and process exports, so one export does not replace
                ' the other.
                strFileName = IIf(eEO = EnumEditOptions.EO_Formulas, "CW_01_F1.bin", "CW_01_FA1.bin")
                binWriter = New System.IO.BinaryWriter(System.IO.File.Open(FilePath & "\" & strFileName, System.IO.FileMode.Create))

                strFileName = IIf(eEO = EnumEditOptions.EO_Formulas, "CW_01_FP.xml", "CW_01_FAP.xml")
                ' The FileStream is owned by m_streamWriter, and closing the writer closes it too.
                ' A StreamWriter built on a stream writes UTF-8 without a byte-order mark, which
                ' matches the XML declaration.
                Dim fs1 As New System.IO.FileStream(FilePath & "\" & strFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                m_streamWriter = New System.IO.StreamWriter(fs1)

                frmMenu.status.Text = "Preparing " & EditOptions & " and Headers for " & FilePath
                frmMenu.Update()
                frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum
                ' Only Maximum is changed here, so the loop index can be written straight into the
                ' bar's Value.
                frmMenu.progressBarStrip.Maximum = conMaxFormulas

                ' WriteLine(String, Object) treats the text as a composite format string. There is
                ' no placeholder in it, so the Chr(0) argument is never written and each call adds
                ' only the text and a newline. The lines with a name, step name or note go without
                ' it, as a brace in that text would be read as a placeholder.
                m_streamWriter.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>", Chr(0))
                m_streamWriter.WriteLine("<DATA>", Chr(0))
                m_streamWriter.WriteLine("" & vbTab & "<Element Name=""gFormulaParam_xml"" Type=""PvParameter"">", Chr(0))
                m_streamWriter.WriteLine("" & vbTab & vbTab & "<Group ID=""gFormulaParam_xml"">", Chr(0))

                ' The 31-char size does not limit anything, because each CType assignment below
                ' replaces the array with one as long as the encoded step name.
                Dim StepName(30) As Char

                'Next create the process and formula List that is seen by the operator
                '   for this, need to do the steps last
                For bytFormulaID As Byte = 0 To conMaxFormulas
                    ' The loop runs from 0 to conMaxFormulas inclusive, so conMaxFormulas + 1
                    ' groups are written, each with an index-style ID such as "[3]".
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & "<Group ID=""[" & bytFormulaID & "]"">", Chr(0))
                    ' HtmlEncode turns ampersands, angle brackets and quotes into entities, so a
                    ' name cannot break out of the attribute value.
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Name"" DataType=""STRING"" Value=""" & System.Web.HttpUtility.HtmlEncode(Formulas(bytFormulaID).strName) & """ />")
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Group ID=""StepName"">", Chr(0))

                    ' Every step slot from 0 to conMaxSteps is written, including empty ones, so
                    ' each formula has the same number of StepName entries.
                    For intFormulaStepID As Byte = 0 To conMaxSteps
                        StepName = CType(System.Web.HttpUtility.HtmlEncode(FormulaStep(bytFormulaID, intFormulaStepID).strName), Char())
                        m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""[" & intFormulaStepID & "]"" DataType=""STRING"" Value=""" & New String(StepName) & """ />")
                    Next intFormulaStepID
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "</Group>", Chr(0))
                    ' CUInt rounds a fractional weight to the nearest whole number, halves to even
                    ' (2.5 becomes 2). A negative value raises an overflow, which ends the export
                    ' through the Catch.
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""MaxCleanWeight"" DataType=""UINT"" Value=""" & CUInt(Formulas(bytFormulaID).MaxCleanWeight) & """ />", Chr(0))

                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Group ID=""FinishingData"">", Chr(0))

                    ' The dryer formula number goes into a nested FinishingData group. It is the
                    ' group's only property.
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""DryerFormula"" DataType=""USINT"" Value=""" & Formulas(bytFormulaID).FinishingData.DryerFormula & """ />", Chr(0))

                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "</Group>", Chr(0))

                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Notes"" DataType=""STRING"" Value=""" & System.Web.HttpUtility.HtmlEncode(Formulas(bytFormulaID).Notes) & """ />")


                    ' The timestamp becomes whole seconds since the Unix epoch, with no time zone
                    ' conversion. For example, a stamp exactly one day after the epoch gives
                    ' 86400. Any earlier stamp, including an unset Date, is clamped to 0 below.
                    dblUnixTime = Math.Round((Formulas(bytFormulaID).TimeStamp - New Date(1970, 1, 1, 0, 0, 0)).TotalSeconds)
                    If dblUnixTime < 0 Then
                        dblUnixTime = 0
                    End If
                    ' The value is always a whole number, so CStr writes only digits, with no
                    ' decimal separator.
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""TimeStamp"" DataType=""DATE_AND_TIME"" Value=""" & CStr(dblUnixTime) & """ />", Chr(0))

                    ' These are formatted with the invariant culture, so the decimal separator is
                    ' always a point, whatever the PC's regional settings.
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""WetOutRatio"" DataType=""REAL"" Value=""" & Formulas(bytFormulaID).WetOutRatio.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />", Chr(0))
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""SoilFactor"" DataType=""REAL"" Value=""" & Formulas(bytFormulaID).SoilFactor.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />", Chr(0))
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & vbTab & "<Property ID=""ExtractedWaterRetention"" DataType=""REAL"" Value=""" & Formulas(bytFormulaID).ExtractedWaterRetention.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />", Chr(0))
                    m_streamWriter.WriteLine("" & vbTab & vbTab & vbTab & "</Group>", Chr(0))

                    ' The binary file has no header or separators. For each formula in order, it
                    ' holds conMaxInst + 1 records, and each record is an Int32 instruction code
                    ' from LimitInst followed by the four parameters. A record's position
                    ' therefore follows directly from its formula and instruction indexes.
                    For bytFormulaStepID As UInt16 = 0 To conMaxInst
                        binWriter.Write(CInt(LimitInst(Formula(bytFormulaID, bytFormulaStepID).eInst)))
                        binWriter.Write(Formula(bytFormulaID, bytFormulaStepID).intParam1)
                        binWriter.Write(Formula(bytFormulaID, bytFormulaStepID).intParam2)
                        binWriter.Write(Formula(bytFormulaID, bytFormulaStepID).intParam3)
                        binWriter.Write(Formula(bytFormulaID, bytFormulaStepID).intParam4)
                    Next bytFormulaStepID

                    ' This guard keeps Value from passing Maximum. The bar stops advancing once it
                    ' gets there.
                    If frmMenu.progressBarStrip.Value < frmMenu.progressBarStrip.Maximum Then
                        frmMenu.progressBarStrip.Value = bytFormulaID
                        frmMenu.Update()
                    End If
                Next bytFormulaID

                ' These lines close the outer group, the element and the DATA root opened before
                ' the loop.
                m_streamWriter.WriteLine("" & vbTab & vbTab & "</Group>", Chr(0))
                m_streamWriter.WriteLine("" & vbTab & "</Element>", Chr(0))
                m_streamWriter.WriteLine("</DATA>", Chr(0))
                ' Closing here flushes both files before success is reported. The Finally block
                ' repeats the Close without effect.
                binWriter.Close()
                m_streamWriter.Close()

                CreateFormulasAsFiles = True

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, EditOptions & " Write Error")

                ' A comma and a line break separate this entry from any text that earlier calls
                ' have already left in strXferInfo.
                If Len(strXferInfo) > 0 Then
                    strXferInfo = strXferInfo & "," & vbCrLf
                End If

                strXferInfo = strXferInfo & "Problems Occured During " & EditOptions & " Transfer to " & FilePath

                ' Exit Function still runs the Finally block, so both files are closed on this
                ' path.
                CreateFormulasAsFiles = False
                Exit Function
            Finally
                ' After an error the files are still open; a second Close does nothing.
                If binWriter IsNot Nothing Then binWriter.Close()
                If m_streamWriter IsNot Nothing Then m_streamWriter.Close()
            End Try

            ' This is reached only when the Try finished without an exception, so the success line
            ' is never added after a failure.
            If Len(strXferInfo) > 0 Then
                strXferInfo = strXferInfo & "," & vbCrLf
            End If

            strXferInfo = strXferInfo & "Transfered " & EditOptions & " to  " & FilePath
        End If

    End Function
End Module
