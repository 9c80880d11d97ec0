' Exports one group's formula control parameters from the database to a fixed-layout XML file, and
' clamps instruction codes to a ceiling. CreateParamFC asks GetGroupID for the group, loads an
' ST_ParamFC record through GetParamFC_DB, and then writes the nested Group and Property elements
' line by line with a StreamWriter. It reports the outcome in two ways: the Boolean return value,
' and a line appended to the caller's strXferInfo text, which can collect the results of several
' exports. LimitInst stands apart and maps any instruction at or above the upper limit onto one
' fallback value.
Imports System.Web

Partial Module modSELRENO_CW

    ''' <summary>
    ''' Returns True only when a group was chosen and the whole file was written and closed without
    ''' an exception. strXferInfo is ByRef, so a caller can pass the same string to several exports
    ''' and receive one combined report.
    ''' </summary>
    Function CreateParamFC(ByRef strXferInfo As String, ByVal FilePath As String) As Boolean
        Dim bytSiteID As Byte
        Dim bytGroupID As Byte
        Dim success As Boolean

        Dim strTitle As String = "Transfer Utility"
        Dim bSilent As Boolean = False
        ' Filled once from the database before the file is opened, so every value written below
        ' comes from that one snapshot.
        Dim fcParams As ST_ParamFC
        Dim fileName As String
        Dim i As Integer
        ' Starts as Nothing so the Catch block can tell whether the writer was ever created before
        ' it tries to close it.
        Dim sw As System.IO.StreamWriter = Nothing

        ' Stays False, with strXferInfo left unchanged, when GetGroupID does not return True,
        ' because the whole export is then skipped.
        success = False
        If GetGroupID(bytSiteID, bytGroupID, strTitle, bSilent) = True Then
            fcParams = GetParamFC_DB(bytGroupID)
            Try
                ' CreateDirectory also creates any missing parent folders, so a nested FilePath
                ' that does not exist yet still works.
                If Not System.IO.Directory.Exists(FilePath) Then
                    ' Create new directory 
                    System.IO.Directory.CreateDirectory(FilePath)
                End If
                'Then create an xml in the chosen directory
                fileName = "CW_01_FC.xml"
                ' FileMode.Create truncates any existing CW_01_FC.xml, so each export replaces the
                ' earlier file instead of appending to it.
                Dim fs As New System.IO.FileStream(FilePath & "\" & fileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                ' A StreamWriter built without an encoding argument writes UTF-8 without a byte
                ' order mark, which agrees with the encoding named in the header written below.
                sw = New System.IO.StreamWriter(fs)

                ' Update forces the form to repaint now, so the status text appears before the
                ' writes begin.
                frmMenu.status.Text = "Preparing Formula Control Parameters for " & FilePath
                frmMenu.Update()
                frmMenu.progressBarStrip.Value = 0
                frmMenu.progressBarStrip.Maximum = 100

                sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
                sw.WriteLine("<DATA>")
                ' The document nests DATA, then Element, then Group, then Property. The tabs only
                ' indent the output, while the element nesting is what the importer reads.
                sw.WriteLine(vbTab & "<Element Name=""gParamFC"" Type=""PvParameter"">")
                sw.WriteLine(vbTab & vbTab & "<Group ID=""gParamFC"">")

                ' Property IDs are the names the controller matches on during import, so they must
                ' stay exactly as written even where they differ from the field name, as with
                ' PurgeSecs and IgnoreTrenchFloatLvl. REAL values are turned into text with the
                ' invariant culture, so the decimal separator is always a point.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nChemMinWaterLevel"" DataType=""REAL"" Value=""" & fcParams.ChemMinWaterLevel.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nExtractMaxWaterLevel"" DataType=""REAL"" Value=""" & fcParams.ExtractMaxWaterLevel.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nSteamMinWaterLevel"" DataType=""REAL"" Value=""" & fcParams.SteamMinWaterLevel.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Group ID=""SteamPID_Param"">")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""Gain"" DataType=""REAL"" Value=""" & fcParams.SteamPID_Param.Gain.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""IntegrationTime"" DataType=""REAL"" Value=""" & fcParams.SteamPID_Param.IntegrationTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""DerivativeTime"" DataType=""REAL"" Value=""" & fcParams.SteamPID_Param.DerivativeTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""FilterTime"" DataType=""REAL"" Value=""" & fcParams.SteamPID_Param.FilterTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "</Group>")

                sw.WriteLine(vbTab & vbTab & vbTab & "<Group ID=""ChemParam"">")
                ' The bound is inclusive, so conMaxChemicals + 1 entries are written and ChemParam
                ' must hold at least that many. For example, a bound of 7 gives groups [0] through
                ' [7], eight in all.
                For i = 0 To conMaxChemicals
                    ' The index becomes part of the group ID text, so entry 3 is written as
                    ' ID="[3]".
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Group ID=""[" & i & "]"">")
                    ' IIf picks lowercase literals because Boolean.ToString would give "True" or
                    ' "False".
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Installed"" DataType=""BOOL"" Value=""" & IIf(fcParams.ChemParam(i).Installed = True, "true", "false") & """ />")
                    ' HtmlEncode escapes &, <, > and double quotes, so a name such as A"B cannot
                    ' end the Value attribute early. It is written as A&quot;B.
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Name"" DataType=""STRING"" Value=""" & HttpUtility.HtmlEncode(fcParams.ChemParam(i).Name) & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""UnitsPerSec"" DataType=""REAL"" Value=""" & fcParams.ChemParam(i).UnitsPerSec.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Units"" DataType=""STRING"" Value=""" & HttpUtility.HtmlEncode(fcParams.ChemParam(i).Units) & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""bDisableSteam"" DataType=""BOOL"" Value=""" & IIf(fcParams.ChemParam(i).DisableSteam = True, "true", "false") & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "</Group>")
                Next i
                sw.WriteLine(vbTab & vbTab & vbTab & "</Group>")

                sw.WriteLine(vbTab & vbTab & vbTab & "<Group ID=""FillParam"">")
                ' This bound is also inclusive, so conMaxFillParams + 1 fill entries are written,
                ' and FillParam must be at least that long.
                For i = 0 To conMaxFillParams
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Group ID=""[" & i & "]"">")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Installed"" DataType=""BOOL"" Value=""" & IIf(fcParams.FillParam(i).Installed = True, "true", "false") & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""MeterInstalled"" DataType=""BOOL"" Value=""" & IIf(fcParams.FillParam(i).MeterInstalled = True, "true", "false") & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""K_Factor"" DataType=""REAL"" Value=""" & fcParams.FillParam(i).K_Factor.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "</Group>")
                Next i
                sw.WriteLine(vbTab & vbTab & vbTab & "</Group>")

                sw.WriteLine(vbTab & vbTab & vbTab & "<Group ID=""DrainParam"">")
                ' Each drain entry carries only its Installed flag. There are conMaxDrainParams +
                ' 1 entries.
                For i = 0 To conMaxDrainParams
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Group ID=""[" & i & "]"">")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & vbTab & "<Property ID=""Installed"" DataType=""BOOL"" Value=""" & IIf(fcParams.DrainParam(i).Installed = True, "true", "false") & """ />")
                    sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "</Group>")
                Next i
                sw.WriteLine(vbTab & vbTab & vbTab & "</Group>")

                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""DrainPeriod"" DataType=""REAL"" Value=""" & fcParams.DrainPeriod.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""DrainDuty"" DataType=""REAL"" Value=""" & fcParams.DrainDuty.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")

                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nLevelLowerDeadband"" DataType=""REAL"" Value=""" & fcParams.LevelLowerDeadband.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nLevelUpperDeadband"" DataType=""REAL"" Value=""" & fcParams.LevelUpperDeadband.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                ' TIME values are concatenated with no culture argument and no escaping, so the
                ' attribute receives whatever text VB's default conversion of the field produces.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tLowLevelMaint"" DataType=""TIME"" Value=""" & fcParams.LowLevelMaint & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tFillWatchDog"" DataType=""TIME"" Value=""" & fcParams.FillWatchDog & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tSteamWatchDog"" DataType=""TIME"" Value=""" & fcParams.SteamWatchDog & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tChemWatchDog"" DataType=""TIME"" Value=""" & fcParams.ChemWatchDog & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tDrainWatchDog"" DataType=""TIME"" Value=""" & fcParams.DrainWatchDog & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tUnloadWatchDog"" DataType=""TIME"" Value=""" & fcParams.UnloadWatchDog & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tAutoAckWarning"" DataType=""TIME"" Value=""" & fcParams.AutoAckWarning & """ />")
                ' Integer counts need no invariant culture because they have no decimal separator.
                ' Their default conversion gives plain digits.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nMaxMaintFills"" DataType=""UINT"" Value=""" & fcParams.MaxMaintFills & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nMaxMaintSteams"" DataType=""UINT"" Value=""" & fcParams.MaxMaintSteams & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tLvlSatisfied"" DataType=""TIME"" Value=""" & fcParams.LvlSatisfied & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""nLevelSamples"" DataType=""UINT"" Value=""" & fcParams.LevelSamples & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""MaxCleanWeight"" DataType=""UINT"" Value=""" & fcParams.MaxCleanWeight & """ />")
                ' The SQL connection settings are written as STRING properties and pass through
                ' the same HtmlEncode escaping as the chemical names.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""SQLServerName"" DataType=""STRING"" Value=""" & HttpUtility.HtmlEncode(fcParams.SQLServerName) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""SQLServerUserName"" DataType=""STRING"" Value=""" & HttpUtility.HtmlEncode(fcParams.SQLServerUserName) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""SQLServerPassword"" DataType=""STRING"" Value=""" & HttpUtility.HtmlEncode(fcParams.SQLServerPassword) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""SQLSeverdbName"" DataType=""STRING"" Value=""" & HttpUtility.HtmlEncode(fcParams.SQLSeverdbName) & """ />")
                ' MaxFillLevel and BalAttemptLimit are declared USINT. The value is written
                ' unchecked, so it has to fit the range the importer accepts for that type.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""MaxFillLevel"" DataType=""USINT"" Value=""" & fcParams.MaxFillLevel & """ />")

                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""BalAttemptLimit"" DataType=""USINT"" Value=""" & fcParams.BalAttemptLimit & """ />")

                ' The four option flags use the same lowercase true/false form as the BOOL
                ' properties in the arrays above.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""ReverseDrains"" DataType=""BOOL"" Value=""" & IIf(fcParams.ReverseDrains = True, "true", "false") & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""SteamSatisfyHoldTimer"" DataType=""BOOL"" Value=""" & IIf(fcParams.SteamSatisfyHoldTimer = True, "true", "false") & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""HoldChemTimers"" DataType=""BOOL"" Value=""" & IIf(fcParams.HoldChemTimers = True, "true", "false") & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""AmountWeightPrompt"" DataType=""BOOL"" Value=""" & IIf(fcParams.AmountWeightPrompt = True, "true", "false") & """ />")

                'Xfer Parameters above this line
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tLogOut"" DataType=""TIME"" Value=""" & fcParams.LogOut & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""tTrenchLvlOk"" DataType=""TIME"" Value=""" & fcParams.TrenchLvlOk & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""IgnoreTrenchFloatLvl"" DataType=""REAL"" Value=""" & fcParams.IgnoreTrenchSwLvl.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""ThirdWaterOverrideSec"" DataType=""UINT"" Value=""" & fcParams.ThirdWaterOverrideSec & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""PurgeSecs"" DataType=""UINT"" Value=""" & fcParams.VOC_PurgeSecs & """ />")

                ' The VOC PID block uses the same four property IDs as SteamPID_Param, and only
                ' its group ID tells the two blocks apart.
                sw.WriteLine(vbTab & vbTab & vbTab & "<Group ID=""VOC_SteamPID_Param"">")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""Gain"" DataType=""REAL"" Value=""" & fcParams.VOC_SteamPID_Param.Gain.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""IntegrationTime"" DataType=""REAL"" Value=""" & fcParams.VOC_SteamPID_Param.IntegrationTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""DerivativeTime"" DataType=""REAL"" Value=""" & fcParams.VOC_SteamPID_Param.DerivativeTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & vbTab & "<Property ID=""FilterTime"" DataType=""REAL"" Value=""" & fcParams.VOC_SteamPID_Param.FilterTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")
                sw.WriteLine(vbTab & vbTab & vbTab & "</Group>")
                sw.WriteLine(vbTab & vbTab & vbTab & "<Property ID=""VOC_CondenserPSI_Threshold"" DataType=""REAL"" Value=""" & fcParams.VOC_CondenserPSI_Threshold.ToString(System.Globalization.CultureInfo.InvariantCulture) & """ />")

                ' These closing tags must mirror the opening Group, Element and DATA tags in
                ' reverse order. Without them the file is not well-formed XML.
                sw.WriteLine(vbTab & vbTab & "</Group>")
                sw.WriteLine(vbTab & "</Element>")
                sw.WriteLine("</DATA>")
                ' Close flushes the buffered text and also closes the FileStream underneath.
                ' success is set only after this call, so a failure during the final flush still
                ' goes to the Catch block.
                sw.Close()

                success = True
            Catch ex As Exception
                ' This releases the file handle. Whatever was written before the exception stays
                ' in the truncated file.
                If sw IsNot Nothing Then sw.Close()
                ' The message box is modal, so the export waits here until the user dismisses the
                ' error.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Formula Control Parameter Export Error")
                ' A comma and a line break are added only when earlier entries exist. An empty
                ' report therefore starts directly with this export's message.
                If Len(strXferInfo) > 0 Then
                    strXferInfo = strXferInfo & "," & vbCrLf
                End If

                strXferInfo = strXferInfo & "Problems Occured During Formula Control Parameter Transfer to " & FilePath

                success = False
                ' Jumping to Export_Errors skips the success message below, so a failed export
                ' adds only the problem line to strXferInfo.
                GoTo Export_Errors
            End Try
            ' For example, a report already holding one line becomes that line, then ",", a line
            ' break, and then "Transfered Formula Control Parameters to" followed by FilePath.
            If Len(strXferInfo) > 0 Then
                strXferInfo = strXferInfo & "," & vbCrLf
            End If
            strXferInfo = strXferInfo & "Transfered Formula Control Parameters to " & FilePath

        End If


Export_Errors:

        ' Assigning to the function name sets the return value. All three paths end here: no group
        ' chosen, a failed write, and a finished export.
        CreateParamFC = success
    End Function
    ''' <summary>
    ''' Passes through any instruction below INST_UPPER_LIMIT unchanged. Every value at or above
    ''' that limit becomes INST_VOC_NO_SOLVENT_EXIT.
    ''' </summary>
    Function LimitInst(ByVal eInst As E_INSTRUCTIONS) As E_INSTRUCTIONS
        ' The comparison uses the enum's underlying numbers, so the result depends on the
        ' declaration order of E_INSTRUCTIONS. A member declared with a number above the limit is
        ' also replaced by the fallback.
        If eInst >= E_INSTRUCTIONS.INST_UPPER_LIMIT Then
            Return E_INSTRUCTIONS.INST_VOC_NO_SOLVENT_EXIT
        Else
            Return eInst
        End If

    End Function

End Module
