' Holds shared constants and record layouts for formulas, processes, groups and versions, along
' with helpers that read the current site, group, machine, net ID and registration key from
' My.Settings and check them against the SQLite database on cnSQLite. Formula and process
' instruction lines and step names move between 1-based arrays and the tables Formula/Process,
' FormulaHD/ProcessHD and FormulaSteps/ProcessSteps, with EnumEditOptions choosing the family, and
' each save deletes the stored rows before inserting the array contents again. Many routines put a
' message in frmMenu's status strip first and finish through MenuReady, which restores "Ready" and
' an empty progress bar. The Create routines build the schema and seed default rows; the remaining
' helpers shift, terminate and compare instruction arrays, add and subtract times packed as hours
' plus two minute digits, and clamp values. Option Compare Text makes every string = and <> in
' this module ignore case.
Option Compare Text
Imports System.Data.SQLite
Module modSELRENO
   ''' <summary>
   ''' Four version parts, the same four the Version table stores next to its DB_Version column.
   ''' </summary>
   Public Structure Version_Struct
      Dim intMajor As Short
      Dim intMinor As Short
      Dim intBuild As Short
      Dim intRevision As Short
   End Structure
   ''' <summary>
   ''' this type corresponds to form frmSetupsFormulas headerGrid
   ''' </summary>
   ''' <remarks></remarks>
   Structure ST_FormulaName
      ''' <summary>
      ''' VBFixedString fixes the width only for VB file I/O such as FileGet and FilePut; ordinary
      ''' assignments still keep strings of any length.
      ''' </summary>
      <VBFixedString(modSELRENO.conFormulaNameLen)> Dim strName As String
   End Structure
   Structure ST_FormulaStep
      <VBFixedString(modSELRENO.conFormulaNameLen)> Dim strName As String
      Dim bytDummy1 As Byte
   End Structure
   Enum E_DATA_BASE_TYPE
      Access2003 = 0
      SqlCe3_5 = 1
   End Enum

   Public eDataBaseType As modSELRENO.E_DATA_BASE_TYPE
   Public Const conMachineNameLen As Byte = 16
   Public Const conMaxNodes As Byte = 255
   ''' <summary>
   ''' Highest formula or process number. Name arrays are sized to this, so numbers 1 to 128 index
   ''' them directly and slot 0 is left over.
   ''' </summary>
   Public Const conMaxFormulas As Byte = 128
   Public Const conMaxModules As Byte = 16
   Public Const conMaxInst As Byte = 255
   Public Const conTotFormulas As Byte = 128
   Public Const conFormulaNameLen As Byte = 30
   Public Const conAmsNetID_Len As Byte = 23
   ' next constant should be an EEV constant
   Public Const conNameLen As Byte = 25
   ''' <summary>
   ''' Highest step number; step-name arrays run from 0 to 64, with step 1 in slot 1.
   ''' </summary>
   Public Const conMaxSteps As Byte = 64
   ''' <summary>
   ''' Values of the Win32 mouse_event button flags, down and up for the left, middle and right
   ''' buttons.
   ''' </summary>
   Public Const MOUSEEVENTF_LEFTDOWN As Integer = 2
   Public Const MOUSEEVENTF_LEFTUP As Integer = 4
   Public Const MOUSEEVENTF_MIDDLEDOWN As Integer = 32
   Public Const MOUSEEVENTF_MIDDLEUP As Integer = 64
   Public Const MOUSEEVENTF_RIGHTDOWN As Integer = 8
   Public Const MOUSEEVENTF_RIGHTUP As Integer = 16
   ''' <summary>
   ''' Picks the table family: EO_Formulas reads and writes the Formula tables, EO_Processes the
   ''' matching Process tables.
   ''' </summary>
   Public Enum EnumEditOptions
      EO_Formulas = 0
      EO_Processes
   End Enum
   ''' <summary>
   ''' In-memory copy of one GroupHD row, as filled by GetGroupHD.
   ''' </summary>
   Public Structure ST_GroupHD
      Dim GroupName As String
      Dim MachineType As modSELRENO_CW.E_MACHINE_TYPES
      Dim Metric As Boolean
   End Structure

   ''' <summary>
   ''' Reads the net ID from My.Settings into bytLocalID. Because it is a Byte, the &lt;= 0 test
   ''' fails only when the value is 0; that case shows an error box titled strTitle and returns
   ''' False.
   ''' </summary>
   Public Function GetLocalNetID(ByRef bytLocalID As Byte, ByRef strTitle As String) As Boolean
      frmMenu.status.Text = "Checking Net ID Setting"
      frmMenu.Update()

      'Attempt to find Net ID
      bytLocalID = My.Settings.NetID
      If bytLocalID <= 0 Then
         MsgBox("Net ID Not Valid," & Chr(13) & "Set Net ID in Setups>Preferences", MsgBoxStyle.Critical, strTitle)
         GetLocalNetID = False
      Else
         GetLocalNetID = True
      End If
      MenuReady()
   End Function
   ''' <summary>
   ''' Loads SelectedGroup into bytGroupID and lets VerifyGroupID confirm it or swap it for a group
   ''' of bytSiteID, so the caller's variable may come back changed. bSilent suppresses the error
   ''' box but not the False result.
   ''' </summary>
   Public Function GetGroupID(ByRef bytSiteID As Byte, ByRef bytGroupID As Byte, ByRef strTitle As String, ByRef bSilent As Boolean) As Boolean
      frmMenu.status.Text = "Checking Local Group ID Setting"
      frmMenu.Update()

      'Attempt to find Group ID
      bytGroupID = My.Settings.SelectedGroup

      If VerifyGroupID(bytSiteID, bytGroupID) Then
         GetGroupID = True
      Else
         GetGroupID = False
      End If

      If Not bSilent And Not GetGroupID Then _
         MsgBox("Group ID Not Valid," & Chr(13) & "Set Current Group in Setups>Preferences", MsgBoxStyle.Critical, strTitle)

      MenuReady()
   End Function
   ''' <summary>
   ''' When the group ID has no GroupHD row, falls back to a group of the given site and makes it
   ''' the selected group in My.Settings. With no ORDER BY, the fallback is whichever matching row
   ''' SQLite returns first.
   ''' </summary>
   Public Function VerifyGroupID(ByRef bytSiteID As Byte, ByRef bytGroupID As Byte)
      Dim daLocal As New  SQLiteDataAdapter

      daLocal.SelectCommand = New SQLiteCommand("SELECT ID FROM GroupHD WHERE (ID = " & bytGroupID & ")", cnSQLite)

      If daLocal.SelectCommand.ExecuteScalar = Nothing Then
         daLocal.SelectCommand = New SQLiteCommand("SELECT ID FROM GroupHD WHERE (SiteID = " & bytSiteID & ")", cnSQLite)
         ' An empty result comes back as Nothing and converts to 0 in a Byte, which the next test
         ' reads as "no group for this site".
         bytGroupID = daLocal.SelectCommand.ExecuteScalar()
         If bytGroupID = 0 Then
            Return False
         Else : My.Settings.SelectedGroup = bytGroupID
            Return True
         End If
      Else
         Return True
      End If
   End Function
   ''' <summary>
   ''' Follows the same flow as GetGroupID, but for the site: SelectedSite is checked by
   ''' VerifySiteID, which may replace it, and a failure shows an error box unless bSilent is set.
   ''' </summary>
   Public Function GetSiteID(ByRef bytSiteID As Byte, ByRef strTitle As String, ByRef bSilent As Boolean) As Boolean
      frmMenu.status.Text = "Checking Current Site ID Setting"
      frmMenu.Update()

      'Attempt to find Site ID
      bytSiteID = My.Settings.SelectedSite

      If VerifySiteID(bytSiteID) Then
         GetSiteID = True
      Else
         GetSiteID = False
      End If

      If Not bSilent And Not GetSiteID Then _
         MsgBox("Current Site Not Set," & Chr(13) & "Set Current Site in Setups>Preferences", MsgBoxStyle.Critical, strTitle)

      MenuReady()
   End Function
   ''' <summary>
   ''' When the site ID is not in SiteInfo, takes any SiteInfo row, regardless of region and with no
   ''' ORDER BY, and stores it as SelectedSite. An empty table converts to 0 and gives False.
   ''' </summary>
   Public Function VerifySiteID(ByRef bytSiteID As Byte)
      Dim daLocal As New  SQLiteDataAdapter

      daLocal.SelectCommand = New SQLiteCommand("SELECT ID FROM SiteInfo WHERE (ID = " & bytSiteID & ")", cnSQLite)

      If daLocal.SelectCommand.ExecuteScalar = Nothing Then
         daLocal.SelectCommand = New SQLiteCommand("SELECT ID FROM SiteInfo", cnSQLite)
         bytSiteID = daLocal.SelectCommand.ExecuteScalar()
         If bytSiteID = 0 Then
            bytSiteID = 0
            Return False
         Else : My.Settings.SelectedSite = bytSiteID
            Return True
         End If
      Else
         Return True
      End If
   End Function
   ''' <summary>
   ''' Only checks that the saved machine appears somewhere in GroupDT; the query does not restrict
   ''' it to the current group. strMachineID receives the setting even when the result is False, and
   ''' an empty setting returns False without running a query.
   ''' </summary>
   Public Function GetMachineID(ByRef strMachineID As String, ByVal strTitle As String, ByVal bSilent As Boolean) As Boolean
      ' GetMachineID - assumes frmMenu.status >> caller
      '   does assume SiteID & GroupID been set before call
      Dim daLocal As New  SQLiteDataAdapter

      frmMenu.status.Text = "Checking Current Machine ID Setting"
      frmMenu.Update()
      strMachineID = My.Settings.SelectedMachine
      If Len(My.Settings.SelectedMachine) > 0 Then
         daLocal.SelectCommand = New SQLiteCommand("SELECT AmsNetID FROM GroupDT WHERE (AmsNetID = @AmsNetID)", cnSQLite)
         daLocal.SelectCommand.Parameters.AddWithValue("@AmsNetID", strMachineID)
         If daLocal.SelectCommand.ExecuteScalar = Nothing Then
            GetMachineID = False
         Else
            GetMachineID = True
         End If
      Else
         GetMachineID = False
      End If

      If Not bSilent And Not GetMachineID Then _
         MsgBox("Current Machine Not Set," & Chr(13) & "Set Current Machine in Setups>Preferences", _
                MsgBoxStyle.Critical, strTitle)

      MenuReady()
   End Function
   ''' <summary>
   ''' Computes the expected key from the serial number of drive C:, read through the Scripting
   ''' Runtime FileSystemObject, and compares it with the key saved in My.Settings. lngSerial is
   ''' returned to the caller whether or not the key matches. Under Option Compare Text the match
   ''' ignores case, so a key typed in lower-case hex still passes.
   ''' </summary>
   Public Function CheckKey(ByRef lngSerial As Integer) As Boolean
      Dim oFSO As New Scripting.FileSystemObject
      Dim oDrive As Scripting.Drive
      Dim strStoredKey As String
      frmMenu.status.Text = "Checking Registration Key"
      frmMenu.Update()
      oDrive = oFSO.GetDrive(oFSO.GetDriveName("c:"))
      lngSerial = oDrive.SerialNumber
      ' GetStoredKey calls MenuReady, so the status already reads "Ready" while the comparison
      ' runs.
      strStoredKey = GetStoredKey()
      If strStoredKey = CompileKey(lngSerial) Then
         CheckKey = True
      Else
         CheckKey = False
      End If
      MenuReady()
   End Function
   ''' <summary>
   ''' A key that was never set gives an empty string, because Len treats a Nothing setting as
   ''' length 0.
   ''' </summary>
   Public Function GetStoredKey() As String
      If Len(My.Settings.StoredKey) > 0 Then
         GetStoredKey = My.Settings.StoredKey
      Else
         GetStoredKey = ""
      End If
      MenuReady()
   End Function
   ''' <summary>
   ''' The registration key of a volume serial number: the serial scrambled by four rounds of a
   ''' multiply, add and rotate, written as two groups of four hex digits.
   ''' </summary>
   Public Function CompileKey(ByVal lngSerial As Integer) As String
      ' Serial numbers arrive as a signed Integer. Masking the widened value keeps its unsigned
      ' 32-bit pattern, so -1 becomes 4294967295 (&HFFFFFFFF).
      Dim lngKey As Long = CLng(lngSerial) And &HFFFFFFFFL
      For intRound As Integer = 1 To 4
         ' The product stays below 2^48, well within a Long, and the mask keeps only the low 32
         ' bits after the addition.
         lngKey = (lngKey * 40503L + 2654435769L) And &HFFFFFFFFL
         ' Rotates left by 7 within 32 bits: bits pushed past bit 31 by the left shift come back
         ' in through the right shift by 25, so &H80000000 becomes &H40.
         lngKey = ((lngKey << 7) Or (lngKey >> 25)) And &HFFFFFFFFL
      Next
      ' Writes the upper and lower 16 bits as upper-case hex, each padded to four digits, so a
      ' final value of &H00AB12CD yields "00AB-12CD".
      CompileKey = Hex(lngKey >> 16).PadLeft(4, "0") & "-" & Hex(lngKey And &HFFFFL).PadLeft(4, "0")
   End Function

   ''' <summary>
   ''' Puts frmMenu back into its idle state. Nearly every routine here calls it on exit, so a
   ''' status text set by one routine is overwritten when another finishes.
   ''' </summary>
   Public Sub MenuReady()
      frmMenu.status.Text = "Ready"
      frmMenu.progressBarStrip.Minimum = 0
      frmMenu.progressBarStrip.Maximum = 100
      ' The range is restored before Value is set, so 0 always lies within it, even if a loader
      ' left Maximum at 0.
      frmMenu.progressBarStrip.Value = 0
      frmMenu.Update()
   End Sub

   ''' <summary>
   ''' Adds two times packed as decimal digits, with the last two digits as minutes; for example,
   ''' 130 means 1:30. Str puts a leading space before positive numbers, so Right(…, 2) yields the
   ''' minutes and Left(…, Len - 2) the hour digits, which are blank below 100. Tracing 130 + 45:
   ''' minutes 30 + 45 = 75 carry 1 hour and leave 15, hours 1 + 0 + 1 = 2, and " 2" joined with
   ''' "15" converts to 215. A sum past 65535 makes CUShort throw.
   ''' </summary>
   Public Function TimeAddition(ByVal intTimeP1 As UInt16, ByVal intTimeP2 As UInt16) As UInt16
      Dim nTemp As UInt16
      Dim nRemainder As UInt16

      nTemp = CUShort(Right(Str(intTimeP1), 2)) + CUShort(Right(Str(intTimeP2), 2))
      nRemainder = Math.Floor(nTemp / 60)
      nTemp = nTemp Mod 60

      ' PadLeft with zeros turns a blank hour part into "0000", which converts to 0.
      TimeAddition = CUShort(Str(nRemainder + CUShort(Left(Str(intTimeP1), Len(Str(intTimeP1)) - 2).Trim.PadLeft(4, "0")) + CUShort(Left(Str(intTimeP2), Len(Str(intTimeP2)) - 2).Trim.PadLeft(4, "0"))) & Str(nTemp).Trim.PadLeft(2, "0"))
   End Function

   ''' <summary>
   ''' Subtracts packed times the same way as TimeAddition and returns 0 unless intTimeP1 is
   ''' strictly greater. When the minutes of intTimeP1 are smaller, an hour is borrowed: 215 − 45
   ''' gives 60 + 15 − 45 = 30 minutes and 2 − 0 − 1 = 1 hour, so the result is 130.
   ''' </summary>
   Public Function TimeSubtraction(ByVal intTimeP1 As UInt16, ByVal intTimeP2 As UInt16) As UInt16
      Dim nTemp As UInt16
      Dim nRemainder As Int16
      Dim nTemp2 As Int16

      nRemainder = 0
      nTemp2 = 0

      If intTimeP1 > intTimeP2 Then
         If CUShort(Right(Str(intTimeP1), 2)) >= CUShort(Right(Str(intTimeP2), 2)) Then
            nTemp2 = CUShort(Right(Str(intTimeP1), 2)) - CUShort(Right(Str(intTimeP2), 2))
         Else
            nRemainder = -1
            nTemp2 = 60 + CUShort(Right(Str(intTimeP1), 2)) - CUShort(Right(Str(intTimeP2), 2))
         End If

         ' With minute parts from 0 to 59 the difference stays below 60, so this Floor adds 0 and
         ' the Mod leaves the value unchanged.
         nRemainder = nRemainder + Math.Floor(nTemp2 / 60)
         nTemp2 = nTemp2 Mod 60

         nRemainder = nRemainder + CUShort(Left(Str(intTimeP1), Len(Str(intTimeP1)) - 2).Trim.PadLeft(4, "0")) - CUShort(Left(Str(intTimeP2), Len(Str(intTimeP2)) - 2).Trim.PadLeft(4, "0"))

         TimeSubtraction = CUShort(Str(nRemainder) & Str(nTemp2).Trim.PadLeft(2, "0"))
      Else
         TimeSubtraction = 0
      End If
   End Function

   ''' <summary>
   ''' Reads the Name column of the GroupHD row with this ID. A missing row gives an empty name,
   ''' returns False and, unless bSilent is set, shows an error box.
   ''' </summary>
   Public Function GetGroupName(ByVal bytGroupID As Byte, ByRef strGroupName As String, ByVal bSilent As Boolean) As Boolean
      Dim ds As New   DataTable
      Dim da As New  SQLiteDataAdapter
      Dim dr As DataRow
      frmMenu.status.Text = "Loading Group Name from Database"
      frmMenu.Update()
      da.SelectCommand = New SQLiteCommand("SELECT * FROM GroupHD WHERE ID = " & bytGroupID, cnSQLite)
      ds.Clear()
      da.Fill(ds)
      If ds.Rows.Count > 0 Then
         dr = ds.Rows(0)
         strGroupName = dr.Item("Name")
         GetGroupName = True
      Else
         strGroupName = ""
         GetGroupName = False
         If Not bSilent Then MsgBox("Invalid Default Group" & vbCr & "Check Setups>Preferences", MsgBoxStyle.Critical, Nothing)
      End If
      MenuReady()
   End Function

   ''' <summary>
   ''' Fills every field of stGroupHD, either from the GroupHD row or, when the row is missing, with
   ''' an empty name, MT_SideLoader and non-metric, so no field keeps the caller's earlier value.
   ''' </summary>
   Public Function GetGroupHD(ByVal bytGroupID As Byte, ByRef stGroupHD As ST_GroupHD, ByVal bSilent As Boolean) As Boolean
      Dim ds As New  DataTable
      Dim da As New  SQLiteDataAdapter
      Dim dr As DataRow
      frmMenu.status.Text = "Loading Group Name from Database"
      frmMenu.Update()
      da.SelectCommand = New SQLiteCommand("SELECT * FROM GroupHD WHERE ID = " & bytGroupID, cnSQLite)
      ds.Clear()
      da.Fill(ds)
      If ds.Rows.Count > 0 Then
         dr = ds.Rows(0)
         stGroupHD.GroupName = dr.Item("Name")
         ' The stored TinyInt is converted straight to E_MACHINE_TYPES, so its number is taken as
         ' the enum value as is.
         stGroupHD.MachineType = dr.Item("MachineType")
         stGroupHD.Metric = dr.Item("Metric")
         GetGroupHD = True
      Else
         stGroupHD.GroupName = ""
         stGroupHD.MachineType = modSELRENO_CW.E_MACHINE_TYPES.MT_SideLoader
         stGroupHD.Metric = False
         GetGroupHD = False
         If Not bSilent Then MsgBox("Invalid Default Group" & vbCr & "Check Setups>Preferences", MsgBoxStyle.Critical, Nothing)
      End If
      MenuReady()
   End Function
''' <summary>
''' Deletes only the GroupHD row. GroupDT rows follow through ON DELETE CASCADE only when SQLite
''' foreign key enforcement is on for cnSQLite. Errors are shown by ExecuteSQL, and the result is
''' then False.
''' </summary>
Public Function RemoveGroup(ByVal bytGroupID As Byte) As Boolean
   Dim da As SQLiteDataAdapter = New SQLiteDataAdapter

   da.SelectCommand = New SQLiteCommand("Delete FROM GroupHD WHERE(ID = " & bytGroupID & ")", cnSQLite)
   RemoveGroup = ExecuteSQL(da)
End Function

   ''' <summary>
   ''' Calls EndEdit on every row before checking its state, because a row still being edited keeps
   ''' its old RowState until the edit ends; this also commits those edits. All tables and rows are
   ''' visited even after a change is found, and a Nothing DataSet gives False.
   ''' </summary>
   Public Function RowsChanged(ByRef ds As DataSet) As Boolean
      Dim intLoop1 As Integer
      Dim intLoop2 As Integer
      RowsChanged = False
      If ds Is Nothing Then
         Return False
      Else
         For intLoop1 = 0 To ds.Tables.Count - 1
            For intLoop2 = 0 To ds.Tables(intLoop1).Rows.Count - 1
               ds.Tables(intLoop1).Rows(intLoop2).EndEdit()
               If ds.Tables(intLoop1).Rows(intLoop2).RowState <> DataRowState.Unchanged Then _
                  RowsChanged = True
            Next intLoop2
         Next intLoop1
      End If
   End Function

   ''' <summary>
   ''' Runs the adapter's SelectCommand as a non-query. Errors are shown in a message box and
   ''' give False; callers that ignore the result carry on as if it had succeeded.
   ''' </summary>
   Public Function ExecuteSQL(ByRef daNonQuerry As SQLiteDataAdapter) As Boolean
      Try ' to perform IO
         daNonQuerry.SelectCommand.ExecuteNonQuery()
         ExecuteSQL = True
      Catch ex As Exception ' catch any errors here
         ' Inside a Catch block VB sets the Err object from the caught exception, so this shows
         ' that exception's message.
         MsgBox(Err.Description)
      End Try ' finished with IO Exception handling
   End Function

   ''' <summary>
   ''' Creates RegionHD and adds one blank region. Because ID is declared exactly INTEGER and is the
   ''' sole primary key, SQLite makes it the rowid alias. The insert without an ID therefore gets ID
   ''' 1 in an empty table, which is the RegionID the default site refers to.
   ''' </summary>
   Public Sub CreateRegionTable()
      Dim daNonQuerry As New SQLiteDataAdapter

      ' SQLite gives the national character type TEXT affinity and does not enforce its length, so
      ' conNameLen documents the width rather than limiting it.
      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE RegionHD (ID INTEGER, Name national character(" & modSELRENO.conNameLen & ") NOT NULL," & vbCrLf & _
         "          PRIMARY KEY (ID))" & vbCrLf & "          " _
         , cnSQLite)
      ExecuteSQL(daNonQuerry)

      daNonQuerry.SelectCommand = New Data.SQLite.SQLiteCommand( _
         "INSERT INTO RegionHD (Name) Values ('')", _
         cnSQLite)
      ExecuteSQL(daNonQuerry)
   End Sub

   ''' <summary>
   ''' Creates SiteInfo and seeds site 1, "New Laundry", in region 1 with blank address fields. ID
   ''' is TinyInt rather than INTEGER, so it is not a rowid alias and the insert must supply it.
   ''' </summary>
   Public Sub CreateSiteInfoTable()
      Dim daNonQuerry As New SQLiteDataAdapter

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE SiteInfo (ID TinyInt, RegionID INT NOT NULL, Name national character(" & modSELRENO.conNameLen & ") NOT NULL, " & vbCrLf & _
         "          Address1 national character(" & modSELRENO.conNameLen * 1.2 & ") NOT NULL, Address2 national character(" & modSELRENO.conNameLen * 1.2 & ") NOT NULL, City national character(" & modSELRENO.conNameLen * 0.8 & ") NOT NULL, " & vbCrLf & _
         "          State national character(2) NOT NULL, ZipCode national character(5) NOT NULL, ZipExt national character(4) NOT NULL," & vbCrLf & _
         "          PRIMARY KEY (ID)," & vbCrLf & _
         "          FOREIGN KEY (RegionID) REFERENCES RegionHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)" & vbCrLf & "          " _
         , cnSQLite)
      ExecuteSQL(daNonQuerry)

      ' The quoted numbers are stored as integers, because SQLite gives integer affinity to
      ' columns whose type contains INT.
      daNonQuerry.SelectCommand = New Data.SQLite.SQLiteCommand( _
         "INSERT INTO SiteInfo (ID, Name, Address1, Address2, City, State, ZipCode, ZipExt, RegionID)" & _
         "Values ('1','New Laundry', '', '', '', '', '', '', '1')", _
         cnSQLite)
      ExecuteSQL(daNonQuerry)
   End Sub

   ''' <summary>
   ''' Creates the Machine table keyed by AmsNetID, tying each machine to a site. The two upload
   ''' DateTime columns may be null, and no rows are seeded.
   ''' </summary>
   Public Sub CreateMachineTable()
      Dim daNonQuerry As New SQLiteDataAdapter

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE Machine (AmsNetID national character(" & modSELRENO.conAmsNetID_Len & ") NOT NULL," & vbCrLf & _
         "          SiteID TinyInt NOT NULL, NetID TinyInt NOT NULL," & vbCrLf & _
         "          NAME national character(" & modSELRENO.conMachineNameLen & ") NOT NULL, L_FH_Upload DateTime, L_AH_Upload DateTime," & vbCrLf & _
         "          PRIMARY KEY (AmsNetID)," & vbCrLf & _
         "          FOREIGN KEY (SiteID) REFERENCES SiteInfo (ID) ON DELETE CASCADE ON UPDATE CASCADE)" & vbCrLf & "          " _
         , cnSQLite)
      ExecuteSQL(daNonQuerry)
   End Sub

   ''' <summary>
   ''' Creates GroupHD and seeds group 1, "Default Washers", in site 1, non-metric with MachineType
   ''' 0.
   ''' </summary>
   Public Sub CreateGroupHD_Table()
      Dim daNonQuerry As New SQLiteDataAdapter

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE GroupHD (ID TinyInt NOT NULL, SiteID TinyInt NOT NULL, Name national character(" & modSELRENO.conNameLen * 0.8 & ") NOT NULL, Metric BIT NOT NULL," & vbCrLf & _
         "          MachineType TinyInt NOT NULL," & vbCrLf & _
         "          PRIMARY KEY (ID)," & vbCrLf & _
         "          FOREIGN KEY (SiteID) REFERENCES SiteInfo (ID) ON DELETE CASCADE ON UPDATE CASCADE)" & vbCrLf & "          " _
         , cnSQLite)
      ExecuteSQL(daNonQuerry)

      daNonQuerry.SelectCommand = New Data.SQLite.SQLiteCommand( _
         "INSERT INTO GroupHD (ID, SiteID, Name, Metric, MachineType)" & _
         "Values ('1', '1', 'Default Washers', '0', '0')", _
         cnSQLite)
      ExecuteSQL(daNonQuerry)
   End Sub

   ''' <summary>
   ''' Creates GroupDT, which links machines to groups. UNIQUE(GroupID, AmsNetID) ON CONFLICT
   ''' REPLACE makes a repeated insert of the same machine into the same group replace the old row
   ''' instead of failing, while one machine can still belong to several groups.
   ''' </summary>
   Public Sub CreateGroupDT_Table()
      Dim daNonQuerry As New SQLiteDataAdapter

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE GroupDT (ID INT, GroupID TinyInt NOT NULL," & vbCrLf & _
         "           AmsNetID national character(" & modSELRENO.conAmsNetID_Len & ") NOT NULL," & vbCrLf & _
         "          UNIQUE(GroupID, AmsNetID) ON CONFLICT REPLACE," & vbCrLf & _
         "          PRIMARY KEY (ID)," & vbCrLf & _
         "          FOREIGN KEY (GroupID) REFERENCES GroupHD (ID) ON DELETE CASCADE ON UPDATE CASCADE)" & vbCrLf & "          " _
         , cnSQLite)

      ExecuteSQL(daNonQuerry)
   End Sub

   ''' <summary>
   ''' Creates the Version table and records the running application's four version parts, with
   ''' nVersion as DB_Version. The key spans all five columns, so two rows differ only if at least
   ''' one of them differs.
   ''' </summary>
   Public Sub CreateVersionTable(ByRef nVersion As Integer)
      Dim daNonQuerry As New SQLiteDataAdapter

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE Version (Major SMALLINT NOT NULL, Minor SMALLINT NOT NULL," & vbCrLf & _
         "          Build SMALLINT NOT NULL, Revision SMALLINT NOT NULL, DB_Version SmallInt NOT NULL," & vbCrLf & _
         "          PRIMARY KEY (Major, Minor, Build, Revision, DB_Version))", cnSQLite)
      ExecuteSQL(daNonQuerry)

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         "INSERT INTO Version (Major, Minor, Build, Revision, DB_Version) VALUES (" & My.Application.Info.Version.Major & "," & My.Application.Info.Version.Minor _
         & "," & My.Application.Info.Version.Build & "," & My.Application.Info.Version.Revision & "," & nVersion & ")" _
         , cnSQLite)
      ExecuteSQL(daNonQuerry)
   End Sub

   ''' <summary>
   ''' Creates AlarmHist. The key on AmsNetID, AH_Code and DateInit allows one row per machine,
   ''' alarm code and start time.
   ''' </summary>
   Public Sub CreateAlarmHistTable()
      Dim daNonQuerry As New SQLiteDataAdapter

      daNonQuerry.SelectCommand = New SQLiteCommand( _
         vbCrLf & "          CREATE TABLE AlarmHist (AmsNetID national character(" & modSELRENO.conAmsNetID_Len & ") NOT NULL," & vbCrLf & _
         "          AH_Code Int NOT NULL, DateInit DateTime NOT NULL, DateCleared DateTime NOT NULL," & vbCrLf & _
         "          PRIMARY KEY (AmsNetID, AH_Code, DateInit))", cnSQLite)
      ExecuteSQL(daNonQuerry)
   End Sub
   Public Function ShiftInst(ByVal nShiftAmt As Short, ByVal nCurrInst As UInt16, ByRef Formula() As modSELRENO_CW.ST_Formula) As Boolean
      Dim Loop1 As Short

      If nShiftAmt >= conMaxInst Or nCurrInst < 1 Or nCurrInst > conMaxInst Then
         MsgBox("Shift Inst Parameters Invalid")

         ' return "false" if error
         ShiftInst = False

         Exit Function
      Else
         ' return "true", everything looks okay
         ShiftInst = True
      End If

      If nShiftAmt > 0 Then
         Dim nFinal As Short

         nFinal = nCurrInst + nShiftAmt

         For Loop1 = conMaxInst To nFinal Step -1
            Formula(Loop1) = Formula(Loop1 - nShiftAmt)
         Next
      Else
         Dim nFinal As Short

         nFinal = Math.Abs(nShiftAmt)

         For Loop1 = nCurrInst To conMaxInst
            ' AndAlso skips the source lookup once the source index would pass conMaxInst, so the
            ' array is never read beyond 255.
            If Loop1 <= conMaxInst - nFinal AndAlso (Formula(Loop1 + nFinal).eInst <= E_INSTRUCTIONS.INST_EOF Or Formula(Loop1 + nFinal).eInst >= E_INSTRUCTIONS.INST_UPPER_LIMIT) Then
               Formula(Loop1).eInst = modSELRENO_CW.E_INSTRUCTIONS.INST_EOF
               Formula(Loop1).intParam1 = 0
               Formula(Loop1).intParam2 = 0
               Formula(Loop1).intParam3 = 0
               Exit For
            Else
               If Loop1 <= conMaxInst - nFinal Then
                  Formula(Loop1) = Formula(Loop1 + nFinal)
               ElseIf Loop1 > conMaxInst - nFinal Then
                  Formula(Loop1).eInst = modSELRENO_CW.E_INSTRUCTIONS.INST_LOWER_LIMIT
                  Formula(Loop1).intParam1 = 0
                  Formula(Loop1).intParam2 = 0
               End If
            End If
         Next
      End If
   End Function
   ''' <summary>
   ''' Applies the same gap logic as ShiftInst to step names, with the array reaching index 64.
   ''' Deleting never looks for an end marker: every name from nCurrStep upward is copied down, and
   ''' the top |nShiftAmt| names become empty.
   ''' </summary>
   Public Function ShiftSteps(ByVal nShiftAmt As Short, ByVal nCurrStep As Byte, ByRef stFormulaProcSteps() As modSELRENO.ST_FormulaStep) As Boolean
      Dim nLoop As Short

      If nShiftAmt >= conMaxSteps Or nCurrStep < 1 Or nCurrStep > conMaxSteps Then
         MsgBox("Shift Step Parameters Invalid")

         '' return "false" if error
         ShiftSteps = False

         Exit Function
      Else
         '' return "true", everything looks okay
         ShiftSteps = True
      End If

      If nShiftAmt > 0 Then
         Dim nLoop2 As Short

         nLoop2 = nCurrStep + nShiftAmt

         ' Counting down from 64 reads every source before it is overwritten. Names from nCurrStep
         ' to nCurrStep + nShiftAmt − 1 keep their old values.
         For nLoop = conMaxSteps To nLoop2 Step -1
            stFormulaProcSteps(nLoop) = stFormulaProcSteps(nLoop - nShiftAmt)
         Next
      Else
         Dim nLoop2 As Short

         nLoop2 = Math.Abs(nShiftAmt)

         For nLoop = nCurrStep To conMaxSteps

            If nLoop <= conMaxSteps - nLoop2 Then
               stFormulaProcSteps(nLoop) = stFormulaProcSteps(nLoop + nLoop2)
            ElseIf nLoop > conMaxSteps - nLoop2 Then
               stFormulaProcSteps(nLoop).strName = ""
            End If
         Next
      End If
   End Function
   Public Sub CheckForEOF(ByRef Formula() As modSELRENO_CW.ST_Formula)
      Dim Loop1 As UInt16

      For Loop1 = 1 To conMaxInst
         If Formula(Loop1).eInst <= E_INSTRUCTIONS.INST_EOF Or Formula(Loop1).eInst >= E_INSTRUCTIONS.INST_UPPER_LIMIT Then
            Formula(Loop1).eInst = modSELRENO_CW.E_INSTRUCTIONS.INST_EOF
            ' a 254 and 255 line problem
            Exit For
         End If
      Next

      If Loop1 >= conMaxInst Then
         Formula(conMaxInst).eInst = modSELRENO_CW.E_INSTRUCTIONS.INST_EOF
      End If
   End Sub
   ''' <summary>
   ''' Returns names for formula or process numbers 1 to 128 from FormulaHD or ProcessHD for one
   ''' group. Every slot starts as "Name Empty" and is replaced where a header row has that number,
   ''' so absent numbers keep the placeholder and slot 0 stays Nothing.
   ''' </summary>
   Public Function GetFormulaNamesDB(ByVal bytGroupID As Byte, ByVal eEO As modSELRENO.EnumEditOptions) As ST_FormulaName()
      'Status: Released 02.01.08

      ' declarations
      Dim strCommand As String
      Dim ds As New   DataTable
      Dim da As New  SQLiteDataAdapter
      Dim dr As DataRow
      Dim bytIndex As Byte
      Dim eoSTP() As ST_FormulaName = New ST_FormulaName(conMaxFormulas) {}
      Dim strSQLtype As String
      'Start Function
      strSQLtype = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")
      frmMenu.status.Text = "Loading all " & strSQLtype & " Headers from Database"
      frmMenu.Update()

      ' fill arrays with empty names
      For bytIndex = 1 To modSELRENO.conMaxFormulas
         eoSTP(bytIndex).strName = "Name Empty"
      Next bytIndex

      strCommand = "SELECT * From " & strSQLtype & "HD WHERE(GroupID = " & bytGroupID & ")"
      ds.Clear()

      ' set command for data
      da.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)

      ' execute data
      da.Fill(ds)

      ' fill formula progile names to array
      frmMenu.progressBarStrip.Minimum = 0
      ' The bar's maximum is the row count, so one step per row leaves it exactly full. An empty
      ' result leaves a 0-to-0 bar until MenuReady runs.
      frmMenu.progressBarStrip.Maximum = ds.Rows.Count
      frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum
      For Each dr In ds.Rows
         frmMenu.progressBarStrip.Value += 1
         ' Header numbers outside 1 to 128 are skipped, and if two rows share a number the later
         ' one wins.
         If dr(strSQLtype) > 0 And dr(strSQLtype) <= modSELRENO.conMaxFormulas Then
            eoSTP(dr(strSQLtype)).strName = dr("Name")
         End If
      Next

      ' load up data on form
      GetFormulaNamesDB = eoSTP

      MenuReady()
   End Function
   Public Function GetFormulaDB(ByVal bytID As Byte, ByVal bytGroupID As Byte, ByVal eEO As modSELRENO.EnumEditOptions) As modSELRENO_CW.ST_Formula()
      'Status: Released 02.01.08

      ' declarations
      Dim ds As New   DataTable
      Dim da As New  SQLiteDataAdapter
      Dim dr As DataRow
      Dim strCommand As String
      Dim bytIndex As Byte           ' this should stay a byte (cannot have more than 255 instructions)
      Dim eInsts(conMaxInst) As modSELRENO_CW.ST_Formula
      Dim strType As String
      strType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")

      ' build query
      strCommand = "SELECT * From " & strType & " WHERE(GroupID = " & bytGroupID & " AND " & strType & " = " & bytID & ")"

      ' set command for data
      da.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)

      ' erase old values
      ds.Clear()

      ' execute data
      da.Fill(ds)

      ' fill exists down to 1st null
      ReDim eInsts(conMaxInst)
      frmMenu.status.Text = "Loading " & IIf(eEO = EnumEditOptions.EO_Formulas, "Formulas ", "Processes ") & " from Database"
      frmMenu.Update()

      For Each dr In ds.Rows

         If dr("Line") > 0 And dr("Line") <= conMaxInst Then
            bytIndex = dr("Line")
            eInsts(bytIndex).eInst = dr("Instruction")
            eInsts(bytIndex).intParam1 = dr("Param1")
            eInsts(bytIndex).intParam2 = dr("Param2")
            eInsts(bytIndex).intParam3 = dr("Param3")
         End If
      Next

      ' clear out the dataset no longer needed
      ds.Clear()

      ' load up data on form
      GetFormulaDB = eInsts

      MenuReady()
   End Function
   Public Sub PutFormulaDB(ByVal bytGroupID As Byte, ByVal bytID As Object, ByVal Formula() As modSELRENO_CW.ST_Formula, ByVal eEO As modSELRENO.EnumEditOptions)

      Dim strCommand As String
      Dim bytIndex As Byte           ' this should stay a byte (cannot have more than 255 instructions)
      Dim daFlushFormula As New  SQLiteDataAdapter
      Dim dsFormula As New   DataTable
      Dim daFormula As New  SQLiteDataAdapter
      Dim dr As DataRow
      Dim cdFormula As New  SQLiteCommandBuilder(daFormula)
      Dim strType As String
      strType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")

      frmMenu.status.Text = "Saving " & strType & " to Database"
      frmMenu.Update()

      ' Delete all records for this formula
      strCommand = "DELETE FROM " & strType & " WHERE(GroupID = " & bytGroupID & " AND " & strType & " = " & bytID & ")"
      daFlushFormula.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)
      ' A failed DELETE is shown by ExecuteSQL, and the old lines are kept.
      If Not ExecuteSQL(daFlushFormula) Then MenuReady() : Exit Sub

      ' set DataSet
      strCommand = "SELECT * FROM " & strType & " WHERE(GroupID = " & bytGroupID & " AND " & strType & " = " & bytID & ")"
      daFormula.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)
      dsFormula.Clear()
      daFormula.Fill(dsFormula)

      daFormula.InsertCommand = cdFormula.GetInsertCommand
      ' Thru the lines
      For bytIndex = 0 To conMaxInst - 1
         dr = dsFormula.NewRow
         dr.Item("GroupID") = bytGroupID
         dr(strType) = bytID
         dr.Item("Line") = bytIndex + 1
         dr.Item("Instruction") = Formula(bytIndex + 1).eInst
         dr.Item("Param1") = Formula(bytIndex + 1).intParam1
         dr.Item("Param2") = Formula(bytIndex + 1).intParam2
         dr.Item("Param3") = Formula(bytIndex + 1).intParam3
         dsFormula.Rows.Add(dr)
         ' see if we should make an END instruction
         If Formula(bytIndex + 1).eInst <= E_INSTRUCTIONS.INST_EOF Or Formula(bytIndex + 1).eInst >= E_INSTRUCTIONS.INST_UPPER_LIMIT Then Exit For
      Next

      ' write back to database
      daFormula.Update(dsFormula)

      MenuReady()
   End Sub
   ''' <summary>
   ''' Loads the step names of one formula or process into slots 1 to 64 by their Step value. Steps
   ''' without a row stay Nothing, and rows numbered outside 1 to 64 are ignored.
   ''' </summary>
   Public Function GetFormulaStepsDB(ByVal bytID As Byte, ByVal bytGroupID As Byte, ByVal eEO As modSELRENO.EnumEditOptions) As ST_FormulaStep()
      'Status: Released 02.01.08

      ' declarations
      Dim strCommand As String
      Dim ds As New   DataTable
      Dim da As New  SQLiteDataAdapter
      ' this 0 element is a dummy element many functions use 1 based arrays
      Dim eoSTP() As ST_FormulaStep = New ST_FormulaStep(conMaxSteps) {}
      Dim dr As DataRow
      Dim bytStep As Byte
      Dim strSQLtype As String
      'Start Function
      strSQLtype = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")
      frmMenu.status.Text = "Loading " & strSQLtype & " Step Names from Database"
      frmMenu.Update()

      ' build query
      strCommand = "SELECT * From " & strSQLtype & "Steps WHERE(GroupID = " & bytGroupID & " AND " & strSQLtype & " = " & bytID & ")"

      '  erase old values
      ds.Clear()

      ' set command for data
      da.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)

      ' execute data
      da.Fill(ds)

      ' fill step names
      For Each dr In ds.Rows
         If dr("Step") > 0 And dr("Step") <= conMaxSteps Then
            bytStep = dr("Step")
            eoSTP(bytStep).strName = dr("Name")
         End If
      Next

      ' clean out the dataset this is no longer needed
      ds.Clear()

      ' load up data on form
      GetFormulaStepsDB = eoSTP

      MenuReady()
   End Function
   ''' <summary>
   ''' Replaces the stored step names of one formula or process, using the same delete, refill and
   ''' insert order as PutFormulaDB. Only non-empty names are written, so an empty name is saved as
   ''' no row and reads back as Nothing. It ends by setting the status text itself, leaving the
   ''' progress bar as it was.
   ''' </summary>
   Public Sub PutFormulaStepsDB(ByVal bytGroupID As Byte, ByVal bytID As Object, ByVal FormulaProcSteps() As  _
                                modSELRENO.ST_FormulaStep, ByVal eEO As modSELRENO.EnumEditOptions)
      '      Status: Released 02.01.08
      Dim strCommand As String
      Dim daFlushSteps As New  SQLiteDataAdapter
      Dim dsSteps As New   DataTable
      Dim daSteps As New  SQLiteDataAdapter
      Dim dr As DataRow
      Dim cdSteps As New  SQLiteCommandBuilder(daSteps)
      Dim bytStep As Byte
      Dim strSQLtype As String
      ' Start Sub
      strSQLtype = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")
      ' Sub started
      frmMenu.status.Text = "Saving " & strSQLtype & " Steps to Database"
      frmMenu.Update()
      strCommand = "DELETE FROM " & strSQLtype & "Steps WHERE(GroupID = " & bytGroupID & " AND " & strSQLtype & " = " & bytID & ")"
      daFlushSteps.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)

      ' delete all step names for this  no steps?
      If Not ExecuteSQL(daFlushSteps) Then MenuReady() : Exit Sub

      ' refreash Step Name dataset
      strCommand = "SELECT * FROM " & strSQLtype & "Steps WHERE(GroupID = " & bytGroupID & " AND " & strSQLtype & " = " & bytID & ")"
      daSteps.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)
      dsSteps.Clear()
      daSteps.Fill(dsSteps)

      daSteps.InsertCommand = cdSteps.GetInsertCommand

      ' Thru the steps fill the daSteps.InsertCommand
      For bytStep = 1 To conMaxSteps
         ' Len returns 0 for Nothing, so the non-short-circuit And cannot fail on a missing name.
         If FormulaProcSteps(bytStep).strName IsNot Nothing And Len(FormulaProcSteps(bytStep).strName) > 0 Then
            dr = dsSteps.NewRow
            dr.Item("GroupID") = bytGroupID
            dr(strSQLtype) = bytID
            dr.Item("Step") = bytStep
            dr.Item("Name") = FormulaProcSteps(bytStep).strName
            dsSteps.Rows.Add(dr)
         End If
      Next

      ' write the whole set back to the database
      daSteps.Update(dsSteps)

      ' Sub finished
      frmMenu.status.Text = "Ready"
      frmMenu.Update()

   End Sub
   ''' <summary>
   ''' Rewrites the step names of every formula or process in the group from a two-dimensional array
   ''' indexed by number 1 to 128 and step 1 to 64. All existing step rows of the group are deleted
   ''' first, so numbers with no names in the array lose their steps.
   ''' </summary>
   Public Sub PutFormulasStepsDB(ByVal bytGroupID As Byte, ByVal FormulasProcSteps(,) As modSELRENO.ST_FormulaStep, ByVal eEO As EnumEditOptions)
      '      Status: Added 08.11.08
      Dim strCommand As String
      Dim daFlushSteps As New  SQLiteDataAdapter
      Dim dsSteps As New   DataTable
      Dim daSteps As New  SQLiteDataAdapter
      Dim dr As DataRow
      Dim cdSteps As New  SQLiteCommandBuilder(daSteps)
      Dim bytFormula As Byte
      Dim bytStep As Byte
      Dim strSQLtype As String
      ' Start Sub
      strSQLtype = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")
      ' Sub started
      frmMenu.status.Text = "Deleting " & strSQLtype & " Steps From Database"
      frmMenu.Update()
      strCommand = "DELETE FROM " & strSQLtype & "Steps WHERE(GroupID = " & bytGroupID & ")"
      daFlushSteps.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)

      ' delete all step names for this  no steps?
      If Not ExecuteSQL(daFlushSteps) Then MenuReady() : Exit Sub

      ' refreash Step Name dataset
      strCommand = "SELECT * FROM " & strSQLtype & "Steps WHERE(GroupID = " & bytGroupID & ")"
      daSteps.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)
      dsSteps.Clear()
      daSteps.Fill(dsSteps)
      daSteps.InsertCommand = cdSteps.GetInsertCommand

      ' bytFormula needs to equal settings
      frmMenu.status.Text = "Adding " & strSQLtype & " Steps To Database"
      frmMenu.Update()
      frmMenu.progressBarStrip.Minimum = 0
      frmMenu.progressBarStrip.Maximum = conMaxFormulas
      frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum
      For bytFormula = 1 To conMaxFormulas
         ' The bar counts formula numbers against the conMaxFormulas maximum set above.
         frmMenu.progressBarStrip.Value = bytFormula
         frmMenu.Update()

         ' Thru the steps fill the daSteps.InsertCommand
         For bytStep = 1 To conMaxSteps
            If FormulasProcSteps(bytFormula, bytStep).strName IsNot Nothing And Len(FormulasProcSteps(bytFormula, bytStep).strName) > 0 Then
               dr = dsSteps.NewRow
               dr.Item("GroupID") = bytGroupID
               dr(strSQLtype) = bytFormula
               dr.Item("Step") = bytStep
               dr.Item("Name") = FormulasProcSteps(bytFormula, bytStep).strName
               dsSteps.Rows.Add(dr)
            End If
         Next
      Next

      ' Sub started
      frmMenu.status.Text = "Updating " & strSQLtype & " Steps to Database"
      frmMenu.Update()

      ' write the whole set back to the database
      daSteps.Update(dsSteps)

      ' Sub finished
      frmMenu.status.Text = "Ready"
      frmMenu.Update()
   End Sub

   Public Function PutFormulasDB(ByVal bytGroupID As Byte, ByVal arrStFormulas(,) As modSELRENO_CW.ST_Formula, ByVal eEO As modSELRENO.EnumEditOptions) As Boolean
      ' Formula based on 3 arrays

      ' Delete them
      Dim strCommand As String
      Dim bytIndex As Byte
      Dim daFlushFormula As New SQLiteDataAdapter
      Dim dsFormula As New DataTable
      Dim daFormula As New SQLiteDataAdapter
      Dim dr As DataRow
      Dim cdFormula As New SQLiteCommandBuilder(daFormula)
      Dim bytThruForms As Byte
      Dim strSQLType As String
      Dim bytStep As Byte

      strSQLType = IIf(eEO = EnumEditOptions.EO_Formulas, "Formula", "Process")
      frmMenu.status.Text = "Saving " & strSQLType & IIf(eEO = EnumEditOptions.EO_Formulas, "s", "es") & " to Database"
      frmMenu.Update()

      Try 'the whole file save IO operation

         ' delete all instructions for these formulas <<This group>>
         strCommand = "DELETE FROM " & strSQLType & " WHERE(GroupID = " & bytGroupID & ")"
         daFlushFormula.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)
         ' A failed DELETE is shown by ExecuteSQL; the inserts are then skipped and the result is
         ' False.
         If Not ExecuteSQL(daFlushFormula) Then Exit Try

         ' set DataSet
         strCommand = "SELECT * FROM " & strSQLType & " WHERE(GroupID = " & bytGroupID & ")"
         daFormula.SelectCommand = New  SQLiteCommand(strCommand, cnSQLite)
         dsFormula.Clear()
         daFormula.Fill(dsFormula)

         daFormula.InsertCommand = cdFormula.GetInsertCommand

         ' Thru the Formulas
         frmMenu.progressBarStrip.Minimum = 0
         frmMenu.progressBarStrip.Maximum = conMaxFormulas
         frmMenu.progressBarStrip.Value = frmMenu.progressBarStrip.Minimum
         For bytThruForms = 1 To conMaxFormulas
            frmMenu.progressBarStrip.Value = bytThruForms
            frmMenu.Update()

            ' thru the Formulas lines
            For bytIndex = 0 To conMaxInst - 1
               dr = dsFormula.NewRow
               dr.Item("GroupID") = bytGroupID
               dr(strSQLType) = bytThruForms
               dr.Item("Line") = bytIndex + 1
               dr.Item("Instruction") = arrStFormulas(bytThruForms, bytIndex + 1).eInst
               dr.Item("Param1") = arrStFormulas(bytThruForms, bytIndex + 1).intParam1
               dr.Item("Param2") = arrStFormulas(bytThruForms, bytIndex + 1).intParam2
               dr.Item("Param3") = arrStFormulas(bytThruForms, bytIndex + 1).intParam3
               dsFormula.Rows.Add(dr)
               ' see if we should make an END instruction
               If arrStFormulas(bytThruForms, bytIndex + 1).eInst <= E_INSTRUCTIONS.INST_EOF Or arrStFormulas(bytThruForms, bytIndex + 1).eInst >= E_INSTRUCTIONS.INST_UPPER_LIMIT Then Exit For
            Next
         Next

         ' keep here in not in with above data set refill is strange for Formulas
         daFormula.Update(dsFormula)

         'prove pass
         PutFormulasDB = True
      Catch ex As Exception ' catch any errors here

         MsgBox(ex.Message, MsgBoxStyle.Critical, "Put Formulas DB")
         ' prove fail
         PutFormulasDB = False
      End Try ' finished with IO Exception handling


      frmMenu.status.Text = "Ready"
      frmMenu.Update()

   End Function
   ''' <summary>
   ''' Returns True at the first line from 1 to 255 where the instruction or any of the three
   ''' parameters differs, and False otherwise. Slot 0 is not compared, and both arrays must reach
   ''' index 255.
   ''' </summary>
   Public Function arrFormulaDiff(ByVal arr1() As modSELRENO_CW.ST_Formula, ByVal arr2() As modSELRENO_CW.ST_Formula)
      Dim bytIndex As Int16
      For bytIndex = 1 To conMaxInst
         If arr1(bytIndex).eInst <> arr2(bytIndex).eInst Or arr1(bytIndex).intParam1 <> arr2(bytIndex).intParam1 _
            Or arr1(bytIndex).intParam2 <> arr2(bytIndex).intParam2 Or arr1(bytIndex).intParam3 <> arr2(bytIndex).intParam3 Then
            Return True
         End If
      Next
      Return False
   End Function
   ''' <summary>
   ''' Compares the names of steps 1 to 64. Under Option Compare Text the test ignores case, and VB
   ''' treats a Nothing string as equal to "", so "Rinse" against "RINSE", or Nothing against an
   ''' empty name, counts as unchanged.
   ''' </summary>
   Public Function FormulaStepsDiff(ByVal Steps() As ST_FormulaStep, ByVal Steps_Mem() As ST_FormulaStep) As Boolean
      'Status: new 02.02.08
      ' compare
      Dim bytX As Byte

      ' thru the strings
      For bytX = 1 To conMaxSteps
         ' in quality
         If Steps(bytX).strName <> Steps_Mem(bytX).strName Then Return True
      Next bytX

      Return False

   End Function
   ''' <summary>
   ''' Adds to dt the Machine rows whose AmsNetID is linked to the group in GroupDT, leaving out the
   ''' one fixed AmsNetID written in the query; that value must match the stored text exactly,
   ''' trailing spaces included. da keeps this SelectCommand after the call.
   ''' </summary>
   Public Sub GetGroupMachines(ByRef bytGroupID As Byte, ByRef da As SQLiteDataAdapter, ByRef dt As DataTable)
      frmMenu.status.Text = "Loading Local Group Machines from Database"
      frmMenu.Update()

      Dim strCommand As String = "SELECT * FROM Machine WHERE (AmsNetID <> '203.0.113.155.1.1      ') AND " & _
                                 "(AmsNetID IN(SELECT AmsNetID FROM GroupDT WHERE (GroupID = " & bytGroupID & ")))"

      da.SelectCommand = New SQLiteCommand(strCommand, cnSQLite)

      da.Fill(dt)

      MenuReady()

   End Sub

   ''' <summary>
   ''' Clamps p2 into the range p1 to p3: LimitByte(1, 0, 10) gives 1, LimitByte(1, 20, 10) gives
   ''' 10, and a value inside the range comes back unchanged. The lower bound is tested first, so
   ''' when p1 exceeds p3 a low p2 yields p1.
   ''' </summary>
   Public Function LimitByte(ByVal p1 As Byte, ByVal p2 As Byte, ByVal p3 As Byte) As Byte
      If p2 < p1 Then
         Return p1
      ElseIf p2 > p3 Then
         Return p3
      Else
         Return p2
      End If
   End Function

   ''' <summary>
   ''' Applies the same clamp to Long values, again testing the lower bound p1 first.
   ''' </summary>
   Public Function F_LimitInt(ByVal p1 As Long, ByVal p2 As Long, ByVal p3 As Long) As Long
      If p2 < p1 Then
         Return p1
      ElseIf p2 > p3 Then
         Return p3
      Else
         Return p2
      End If
   End Function
   ''' <summary>
   ''' Divides CleanWt by the fraction left after taking SoilFactor percent away, so 100 with 20
   ''' gives 100 / 0.8 = 125. A SoilFactor of 100 makes the divisor 0 and the Decimal division
   ''' throw, and above 100 the result turns negative.
   ''' </summary>
   Public Function SoiledWt(ByVal CleanWt As UInt16, ByVal SoilFactor As UInt16) As Decimal
      Dim nResult As Decimal
      nResult = SoilFactor / 100

      nResult = 1 - nResult

      nResult = CleanWt / nResult

      Return nResult
   End Function
End Module
