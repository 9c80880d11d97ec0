''' <summary>
''' Utilities > Transfer Utility and OneTouch Import, Setups > Machines > Sync USB. The USB drive is a
''' temp folder; a machine's share \\HOST\Ixbemex\ is the local folder /HOST/Ixbemex/ (MONO_IOMAP=all).
''' </summary>
Public Class TransferTests
    Implements IDisposable

    ''' <summary>
    ''' A new GUID folder per test instance keeps each test's USB files apart from leftovers of
    ''' earlier runs.
    ''' </summary>
    Private ReadOnly strUSB As String = Path.Combine(Path.GetTempPath(), "wellanix-usb-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Top-level share paths this instance creates; Dispose removes them.
    ''' </summary>
    Private ReadOnly lstShares As New List(Of String)

    Public Sub New()
        Fresh()
        Directory.CreateDirectory(Path.Combine(strUSB, "Ixbemex"))
        With WELLANIX.My.MySettings.Default
            .USB_Drive = strUSB : .SelectedSite = 1 : .SelectedGroup = 1 : .NetID = 2
        End With
        ' Group 2 starts empty and is the target of loads; MissingInGroupTwo compares it with
        ' group 1.
        Exec("INSERT INTO GroupHD (ID, SiteID, Name, Metric, MachineType) VALUES (2, 1, 'Second', 0, 0)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A share entry may be a folder or, in the unreachable-machine test, a plain file, so both
        ' are checked.
        Directory.Delete(strUSB, True)
        For Each strShare In lstShares
            If Directory.Exists(strShare) Then Directory.Delete(strShare, True)
            If File.Exists(strShare) Then File.Delete(strShare)
        Next
    End Sub

    Private Shared Sub Exec(strSQL As String)
        Using cmd As New SQLiteCommand(strSQL, cnSQLite)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Flattens a result to text: fields joined by commas, rows by spaces. For example, rows
    ''' (1,Wash) and (2,Rinse) give "1,Wash 2,Rinse".
    ''' </summary>
    Private Shared Function Rows(strSQL As String) As String
        Dim lst As New List(Of String)
        Using cmd As New SQLiteCommand(strSQL, cnSQLite), rdr = cmd.ExecuteReader()
            While rdr.Read()
                lst.Add(String.Join(",", Enumerable.Range(0, rdr.FieldCount).Select(Function(i) rdr(i).ToString())))
            End While
        End Using
        Return String.Join(" ", lst)
    End Function

    ''' <summary>Group 1 gets a formula, a process with step names, and parameters off the defaults.</summary>
    Private Shared Sub SeedGroupOne()
        ' The names hold "&" and SQLServerName holds "<", so the XML files must escape and restore
        ' them. Every value differs from the defaults, so a transfer that dropped one would show
        ' up.
        Exec("INSERT INTO FormulaHD VALUES (1, 1, 'Towels', 120, 3, 'Hot & Cold', '2020-05-06 07:08:09', 1.5, 2.25, 0.5)")
        Exec("INSERT INTO Formula VALUES (1, 1, 1, 3, 0, 0, 0), (1, 1, 2, 5, 600, 0, 0), (1, 1, 3, 1, 0, 0, 0)")
        Exec("INSERT INTO FormulaSteps VALUES (1, 1, 1, 'Wash'), (1, 1, 2, 'Rinse')")
        Exec("INSERT INTO ProcessHD VALUES (1, 4, 'Sheets', 80, 0, '', '2021-01-02 03:04:05', 1, 1, 1)")
        Exec("INSERT INTO Process VALUES (1, 4, 1, 10, 0, 2, 300), (1, 4, 2, 1, 0, 0, 0)")
        Exec("INSERT INTO ProcessSteps VALUES (1, 4, 1, 'Soap')")
        Exec("UPDATE ParamFC SET ChemMinWaterLevel = 12.5, SteamPID_Gain = 0.75, DrainDuty = 40, FillWatchDog = 900, SQLServerName = 'srv<1>', ReverseDrains = 1 WHERE GroupID = 1")
        Exec("UPDATE ParamFC_Chem SET Name = 'Bleach & Co', Installed = 1, UnitsPerSec = 1.25, DisableSteam = 1 WHERE GroupID = 1 AND ChemID = 2")
        Exec("UPDATE ParamFC_Fill SET Installed = 1, MeterInstalled = 1, K_Factor = '3.5' WHERE GroupID = 1 AND FillID = 2")
        Exec("UPDATE ParamFC_Drain SET Installed = 1 WHERE GroupID = 1 AND DrainID = 2")
    End Sub

    ''' <summary>Rows of group 1 that group 2 lacks, over every table a transfer writes.</summary>
    Private Shared Function MissingInGroupTwo() As String
        Dim strMissing = ""
        For Each strTable In {"FormulaHD", "Formula", "FormulaSteps", "ProcessHD", "Process", "ProcessSteps", "ParamFC", "ParamFC_Chem", "ParamFC_Fill", "ParamFC_Drain"}
            ' GetSchema lists every column of the table, minus GroupID. The comparison therefore
            ' covers columns added by updates without naming them.
            Dim strCols = String.Join(",", From dr As DataRow In cnSQLite.GetSchema("Columns", {Nothing, Nothing, strTable}).Rows
                                           Where CStr(dr("COLUMN_NAME")) <> "GroupID" Select CStr(dr("COLUMN_NAME")))
            ' EXCEPT keeps group-1 rows that have no identical group-2 row, and the table name in
            ' the first field labels any leftover. An empty result means every row was copied
            ' exactly. Extra rows in group 2 would not show.
            strMissing &= Rows("SELECT '" & strTable & "', " & strCols & " FROM " & strTable & " WHERE GroupID = 1 EXCEPT SELECT '" & strTable & "', " & strCols & " FROM " & strTable & " WHERE GroupID = 2")
        Next
        Return strMissing
    End Function

    ''' <summary>Opens the Transfer Utility as the menu does, picks a direction with all three sets checked, presses Begin.</summary>
    Private Shared Function Transfer(strOption As String, ParamArray answers() As Action(Of Form)) As List(Of String)
        ' bytSiteID is set as the menu sets it, and Show creates the controls that Begin reads.
        Dim frm As New frmTransferUtil With {.bytSiteID = 1}
        Try
            frm.Show()
            ' Controls.Find searches nested containers, so the radio button is found by name
            ' wherever it sits on the form.
            DirectCast(frm.Controls.Find(strOption, True)(0), RadioButton).Checked = True
            frm.chkFormParam.Checked = True
            ' The Modal is created before the click so it can answer the boxes Begin raises. Seen
            ' is taken before Dispose stops the timer.
            Using m As New Modal(answers)
                frm.cmdBegin.PerformClick()
                Return m.Seen
            End Using
        Finally
            ' The form is disposed even if Begin throws, so a failed run leaves no window for the
            ' next Modal to answer.
            frm.Dispose()
        End Try
    End Function

    ''' <summary>A share folder /HOST/Ixbemex/ standing in for the machine's \\HOST\Ixbemex\, removed after the test.</summary>
    Private Function Share(strHost As String) As String
        ' The top folder "/HOST" is recorded rather than the Ixbemex folder, so Dispose removes
        ' the whole tree.
        lstShares.Add("/" & strHost)
        Return Directory.CreateDirectory("/" & strHost & "/Ixbemex").FullName
    End Function

    <Fact>
    Public Sub ToUsbThenFromUsbIntoAnotherGroupGivesTheSameFormulasAndParameters()
        SeedGroupOne()
        Dim seen = Transfer("optXferToUSB", Modal.Click("Yes"))
        Assert.Contains("Transfer Formula Control Parameters: Saved Formula Control Parameters to USB", seen)
        ' The 01 in each name is the group number of the source group, group 1.
        For Each strFile In {"CW_01_F1.bin", "CW_01_FP.xml", "CW_01_FA1.bin", "CW_01_FAP.xml", "CW_01_FC.xml"}
            Assert.True(File.Exists(Path.Combine(strUSB, strFile)), strFile)
        Next
        ' A machine's files may hold another group first, and a formula's name after its step names.
        For Each strFile In {"CW_01_FP.xml", "CW_01_FC.xml"}
            ' The files are edited so that an unrelated Version group comes first. The load must
            ' find its data by ID, not by position.
            Dim strXml = File.ReadAllText(Path.Combine(strUSB, strFile)).Replace("<DATA>", "<DATA><Group ID=""Version""></Group>")
            ' Capture group 2 (the StepName group) is written before group 1 (the Name property),
            ' moving the name after the step names.
            strXml = Text.RegularExpressions.Regex.Replace(strXml, "(<Property ID=""Name""[^>]*>)(\s*<Group ID=""StepName"">.*?</Group>)", "$2$1", Text.RegularExpressions.RegexOptions.Singleline)
            File.WriteAllText(Path.Combine(strUSB, strFile), strXml)
        Next

        ' Loading into the empty group 2 makes MissingInGroupTwo meaningful.
        WELLANIX.My.MySettings.Default.SelectedGroup = 2
        seen = Transfer("optXferFromUSB", Modal.Click("Yes"))
        Assert.Contains("Transfer Formula Control Parameters: Loaded Formula Control Parameters from USB", seen)
        Assert.Equal("", MissingInGroupTwo())
        ' Formula rows are compared field by field as well, since the seeded Formula table holds
        ' three lines for formula 1.
        Assert.Equal("1,1,3,0,0,0 1,2,5,600,0,0 1,3,1,0,0,0", Rows("SELECT Formula, Line, Instruction, Param1, Param2, Param3 FROM Formula WHERE GroupID = 2 AND Formula = 1"))
        Assert.Equal("Wash Rinse", Rows("SELECT Name FROM FormulaSteps WHERE GroupID = 2 ORDER BY Step"))
    End Sub

    <Fact>
    Public Sub ToUsbAndFromUsbKeepDecimalPointsUnderADecimalCommaCulture()
        SeedGroupOne()
        Dim ciWas = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE writes 12.5 as "12,5", so this checks that writing and reading use invariant
        ' decimal points.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Transfer("optXferToUSB", Modal.Click("Yes"))
            WELLANIX.My.MySettings.Default.SelectedGroup = 2
            Transfer("optXferFromUSB", Modal.Click("Yes"))
        Finally
            ' Restored in Finally so a failure here cannot change the culture of later tests.
            Threading.Thread.CurrentThread.CurrentCulture = ciWas
        End Try
        Assert.Contains("<Property ID=""nChemMinWaterLevel"" DataType=""REAL"" Value=""12.5"" />", File.ReadAllText(Path.Combine(strUSB, "CW_01_FC.xml")))
        Assert.Contains("<Property ID=""WetOutRatio"" DataType=""REAL"" Value=""1.5"" />", File.ReadAllText(Path.Combine(strUSB, "CW_01_FP.xml")))
        ' The seeded values come back unchanged in group 2, so the load parsed "12.5" as twelve
        ' and a half under de-DE.
        Assert.Equal("12.5,0.75,1.5,2.25", Rows("SELECT p.ChemMinWaterLevel, p.SteamPID_Gain, f.WetOutRatio, f.SoilFactor FROM ParamFC p, FormulaHD f WHERE p.GroupID = 2 AND f.GroupID = 2 AND f.Formula = 1"))
    End Sub

    <Fact>
    Public Sub ToGroupFillsTheMachineShareAndFromControlLoadsItBack()
        SeedGroupOne()
        ' The AmsNetID 'localhost' makes the share \\localhost\Ixbemex\, which maps to the folder
        ' Share creates.
        Exec("INSERT INTO Machine (AmsNetID, SiteID, NetID, Name) VALUES ('localhost', 1, 3, 'Washer 3')")
        ' The same machine belongs to both groups: To Group finds it from group 1, and From
        ' Control finds it from group 2.
        Exec("INSERT INTO GroupDT (ID, GroupID, AmsNetID) VALUES (1, 1, 'localhost'), (2, 2, 'localhost')")
        Dim strShare = Share("localhost")

        Dim seen = Transfer("optXferToFCGroup", Modal.Click("Yes"))
        Assert.Contains("Transfer to Group: Transfered to 1 Machines.", seen)
        ' Ordinal ordering keeps the expected list independent of the culture's sort rules.
        Assert.Equal({"CW_01_F1.bin", "CW_01_FA1.bin", "CW_01_FAP.xml", "CW_01_FC.xml", "CW_01_FCRU.000", "CW_01_FP.xml", "CW_RFAU.000", "CW_RFU.000"},
                     Directory.GetFiles(strShare).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s, StringComparer.Ordinal))

        ' From Control copies the share into Temp again before it loads.
        Directory.Delete(Path.Combine(strAppDir, "Temp"), True)
        ' Loading into group 2 makes MissingInGroupTwo compare it with group 1, which was just
        ' sent.
        WELLANIX.My.MySettings.Default.SelectedGroup = 2
        seen = Transfer("optXferFromControl", Modal.Click("Yes"))
        Assert.Contains("Transfer Formula Control Parameters from Machine: Loaded Formula Control Parameters from Washer 3", seen)
        ' An empty result shows that every row sent to the share came back into group 2.
        Assert.Equal("", MissingInGroupTwo())
    End Sub

    <Fact>
    Public Sub UnreachableMachineAsksAbortRetryIgnoreAndCountsOnlyMachinesDone()
        ' A file where the share's folder would go: nothing can be written there.
        lstShares.Add("/gone-washer")
        ' A plain file where the folder should be makes every write to that share fail.
        File.WriteAllText("/gone-washer", "")
        Exec("INSERT INTO Machine (AmsNetID, SiteID, NetID, Name) VALUES ('gone-washer', 1, 4, 'Washer 4'), ('localhost', 1, 3, 'Washer 3')")
        ' gone-washer has the lower GroupDT ID so that it is tried before localhost.
        Exec("INSERT INTO GroupDT (ID, GroupID, AmsNetID) VALUES (1, 1, 'gone-washer'), (2, 1, 'localhost')")
        Dim strShare = Share("localhost")

        ' Retry tries the machine again: once its share is there, it is counted.
        Dim seen = Transfer("optXferToFCGroup", Modal.Click("Yes"), Modal.Click("OK"),
                            Sub(frm)
                                ' The third box is answered only after the share is made a real
                                ' folder, so Retry succeeds and both machines are counted.
                                File.Delete("/gone-washer")
                                Share("gone-washer")
                                Modal.Click("Retry")(frm)
                            End Sub)
        Assert.Contains("Communication Fault: Unable to Communicate with Washer 4", seen)
        ' Both machines are counted only because the retried machine got through.
        Assert.Contains("Transfer to Group: Transfered to 2 Machines.", seen)

        ' Abort stops at the failing machine, before the next one.
        Directory.Delete("/gone-washer", True)
        ' The blocking file is put back so the second run fails at the same machine.
        File.WriteAllText("/gone-washer", "")
        ' Removing one file from the working share makes it visible whether the run reached
        ' localhost; it stays missing, so Abort stopped first.
        File.Delete(Path.Combine(strShare, "CW_01_FC.xml"))
        seen = Transfer("optXferToFCGroup", Modal.Click("Yes"), Modal.Click("OK"), Modal.Click("Abort"))
        Assert.Contains("Transfer to Group: Transfered to 0 Machines.", seen)
        Assert.False(File.Exists(Path.Combine(strShare, "CW_01_FC.xml")))
    End Sub

    <Fact>
    Public Sub BadInputShowsItsMessageAndChangesNothing()
        ' The share is created empty, so From Control finds no formulas to copy.
        Exec("INSERT INTO Machine (AmsNetID, SiteID, NetID, Name) VALUES ('localhost', 1, 3, 'Washer 3')")
        Exec("INSERT INTO GroupDT (ID, GroupID, AmsNetID) VALUES (1, 1, 'localhost')")
        Share("localhost")
        Dim seen = Transfer("optXferFromControl", Modal.Click("Yes"))
        Assert.Contains("Copy from Machine Problem: Can't accesss Formulas at \\localhost\Ixbemex\", seen)
        seen = Transfer("optXferFromUSB", Modal.Click("Yes"))
        ' Only the title before the first colon is compared, since the message text after it is
        ' not fixed here.
        Assert.Contains("Get Formulas From " & strUSB, seen.Select(Function(s) s.Split(":"c)(0)))
        ' A formula file cut short.
        Transfer("optXferToUSB", Modal.Click("Yes"))
        ' 12 zero bytes replace the written formula file, so reading runs past its end.
        File.WriteAllBytes(Path.Combine(strUSB, "CW_01_F1.bin"), New Byte(11) {})
        seen = Transfer("optXferFromUSB", Modal.Click("Yes"))
        Assert.Contains("Get Formulas From " & strUSB & ": Unable to read beyond the end of the stream.", seen)
        ' No rows from the failed load reached Formula.
        Assert.Equal(0L, Scalar("SELECT count(*) FROM Formula"))

        Using frm As New frmImportExportUtility With {.bytSiteID = 1}, m As New Modal(Modal.Click("Yes"))
            frm.Show()
            frm.cmdBegin.PerformClick()
            ' Seen(1) is the box after the confirmation; no OneTouch files exist yet, so the
            ' import reports an error.
            Assert.StartsWith("Formula Import Error: ", m.Seen(1))
        End Using
        Using frm As New frmMachineMngr With {.bytSiteID = 1}, m As New Modal()
            frm.Show()
            frm.cmdSyncUSB.PerformClick()
            ' Single shows that Sync USB raises only this box when the ani.csv file is missing,
            ' with no confirmation first.
            Assert.StartsWith("Ams NetID File Open Fault: File: " & strUSB & "\Ixbemex\", m.Seen.Single())
            Assert.Contains("ani.csv Does Not Exist,", m.Seen.Single())
        End Using
        ' Neither failure changed Formula or the one Machine row.
        Assert.Equal(0L, Scalar("SELECT count(*) FROM Formula"))
        Assert.Equal(1L, Scalar("SELECT count(*) FROM Machine"))

        WELLANIX.My.MySettings.Default.USB_Drive = ""
        seen = Transfer("optXferToUSB")
        ' With USB_Drive empty, the check comes before any confirmation, so no answers are
        ' supplied.
        Assert.Equal({"Formula Download To USB: USB Drive Letter Invalid," & vbCr & "Check location in Setup>Preferences"}, seen)
        Using frm As New frmTransferUtil With {.bytSiteID = 1}, m As New Modal()
            frm.Show()
            frm.cmdBegin.PerformClick()
            ' With no direction chosen, Begin shows only this box.
            Assert.Equal({"Trannsfer Option Invalid: Select a Tranfer Option"}, m.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub OneTouchImportTurnsOldStepsIntoInstructions()
        ' Formula 1: a wash step with level, temperature, cold and hot fill, steam and chemical 1, and
        ' fresh water (bit 14), which the factory option word leaves off; then extract high with both
        ' drains; then an empty step, the end of the formula.
        Using bw As New BinaryWriter(File.Create(Path.Combine(strUSB, "Ixbemex", "20_01f64.bin")))
            ' 128 × 64 records of 16 bytes each: five Shorts, two single bytes and four output
            ' bytes. Only the first two records hold data.
            For intStep = 1 To 128 * 64
                Dim intLevel As Short = 0, intTemp As Short = 0, intTime As Short = 0, bytOut() As Byte = {0, 0, 0, 0}
                If intStep = 1 Then intLevel = 10 : intTemp = 140 : intTime = 130 : bytOut = {&H7, &H40, &H1, 0}
                If intStep = 2 Then intTime = 60 : bytOut = {&H50, &H20, 0, 0}
                bw.Write(intLevel) : bw.Write(intTemp) : bw.Write(intTime) : bw.Write(0S) : bw.Write(0S)
                bw.Write(CByte(0)) : bw.Write(CByte(0)) : bw.Write(bytOut)
            Next
        End Using
        ' Each line gives a weight, a tab and a name. Line n belongs to formula n, as the
        ' FormulaHD check below shows.
        File.WriteAllText(Path.Combine(strUSB, "Ixbemex", "20_01FP.tsv"), "120" & vbTab & "Towels" & vbCrLf & "80" & vbTab & "Sheets" & vbCrLf)

        Using frm As New frmImportExportUtility With {.bytSiteID = 1}, m As New Modal(Modal.Click("Yes"))
            frm.Show()
            frm.cmdBegin.PerformClick()
            Assert.Equal("Import From USB: Imported OneTouch Formulas From USB.", m.Seen.Last())
        End Using
        Assert.Equal("1,3,0,0,0 2,7,10,138,140 3,8,2,3,1 4,9,1,140,0 5,10,0,1,900 6,5,130,0,0 7,3,8,0,0 8,12,1,0,0 9,12,2,0,0 10,5,60,0,0 11,1,0,0,0",
                     Rows("SELECT Line, Instruction, Param1, Param2, Param3 FROM Formula WHERE GroupID = 1 AND Formula = 1 ORDER BY Line"))
        Assert.Equal("1,Towels,120 2,Sheets,80", Rows("SELECT Formula, Name, MaxCleanWeight FROM FormulaHD WHERE GroupID = 1 AND Formula <= 2"))
        ' Formula 2's records are all zero, so it gets only the single closing instruction.
        Assert.Equal("1,0,0,0", Rows("SELECT Instruction, Param1, Param2, Param3 FROM Formula WHERE GroupID = 1 AND Formula = 2"))
    End Sub

    <Fact>
    Public Sub SyncUsbAddsMovesAndBlanksMachinesAndWritesAllLinesBack()
        ' The file is named from the running program's name: five characters from its fourth (or,
        ' after "abc_", its fifth), then "ani.csv".
        Dim strExe = Path.GetFileName(Environment.GetCommandLineArgs(0))
        ' For example, "abc_defgh.exe" has "_" fourth, so five characters from the fifth give
        ' "defgh", and the file is "defghani.csv".
        Dim strFile = Path.Combine(strUSB, "Ixbemex", Mid(strExe, If(Mid(strExe, 4, 1) = "_", 5, 4), 5) & "ani.csv")
        File.WriteAllLines(strFile, {"", "10.1.1.5.1.1", "10.1.1.9.1.1", "192.9.200.155.1.1", "10.1.1.6.1.1"})
        Exec("INSERT INTO Machine (AmsNetID, SiteID, NetID, Name) VALUES ('10.1.1.5.1.1', 1, 7, 'Old Washer')")

        Dim frm = WELLANIX.My.MyProject.Forms.frmMachineMngr
        frm.bytSiteID = 1
        frm.Show()
        ' Refused with Net ID 0, then run again once a Net ID is set.
        WELLANIX.My.MySettings.Default.NetID = 0
        ' Net ID 0 is refused with a box that has an empty title, before the file is read.
        Using m As New Modal()
            frm.cmdSyncUSB.PerformClick()
            Assert.Equal({": Net ID Not Valid," & vbCr & "Set Net ID in Setups>Preferences"}, m.Seen)
        End Using
        WELLANIX.My.MySettings.Default.NetID = 2
        Using m As New Modal()
            frm.cmdSyncUSB.PerformClick()
            ' With a valid Net ID, Sync USB shows no box at all.
            Assert.Empty(m.Seen)
        End Using
        frm.cmdOK.PerformClick()

        ' 10.1.1.5.1.1 keeps its name but moves from Net ID 7 to 1. 10.1.1.6.1.1 is added as
        ' "Machine 4". The 192.9.200.155.1.1 address takes Net ID 2 from the setting. 10.1.1.9.1.1
        ' is not kept.
        Assert.Equal("10.1.1.5.1.1,1,Old Washer 10.1.1.6.1.1,4,Machine 4 192.9.200.155.1.1,2,Wash Mngr. (PC)",
                     Rows("SELECT AmsNetID, NetID, Name FROM Machine ORDER BY AmsNetID"))
        Dim lines = File.ReadAllLines(strFile)
        Assert.Equal(256, lines.Length)
        Assert.Equal({"", "10.1.1.5.1.1", "192.9.200.155.1.1", "", "10.1.1.6.1.1", ""}, lines.Take(6))
        Assert.All(lines.Skip(5), Sub(s) Assert.Equal("", s))
    End Sub

End Class
