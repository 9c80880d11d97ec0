' Reads one group's formula control parameters from an XML file, fills one ST_ParamFC value and
' passes it to the database writers. A single forward-only XmlTextReader first skips to the
' gParamFC group, then tests each node it reaches against a fixed chain of property and group
' names, so elements must come in the same order as those checks. Any failure to create the
' reader, parse the file or convert a value ends the read with a message box and False, before
' anything is written. On success PutFC_ParamDB, PutFC_ParamChemDB, PutFC_ParamFillDB and
' PutFC_ParamDrainDB run in that order, a line is added to the caller's transfer text and
' MenuReady is called. Option Compare Text makes every = string test here ignore case.
Option Compare Text

Partial Module modSELRENO_CW

#Region "USB READ/WRITE"

    ''' <summary>
    ''' Returns True only when the file was read and all four database writes returned True;
    ''' strXferInfo is read and extended in place for the caller. bytGroupID goes only to the
    ''' database writes while the file name is fixed, so every group reads the same file from
    ''' FilePath.
    ''' </summary>
    Friend Function GetFC_ParamFromXML(ByVal bytGroupID As Byte,
                                       ByRef strXferInfo As String,
                                       ByVal FilePath As String) _
    As Boolean

        Dim XMLReader As System.Xml.XmlReader
        Dim strFileName As String = "CW_01_FC.xml"
        ' FilePath is joined with a single backslash, so a folder "X" gives "X\CW_01_FC.xml"; a
        ' FilePath that already ends in a backslash gets a doubled separator.
        Dim strFilePath As String = FilePath & "\" & strFileName
        ' Built up in memory and handed to the database only after the whole file has been read;
        ' any property the file does not name keeps the value it had after New.
        Dim structFC_Param As New ST_ParamFC

        ' Current slot index for each array group; each is set from a "[n]" group name and used
        ' for every property inside that slot.
        Dim bytChemSlot As Byte
        Dim bytFillSlot As Byte
        Dim bytDrainSlot As Byte

        Dim strInput As String

        ' Each array gets an upper index equal to its constant, so it holds constant+1 slots, and
        ' the same constant is passed to LimitByte below as the highest slot index. Slots the file
        ' never names stay as ReDim left them.
        ReDim structFC_Param.ChemParam(conMaxChemicals)
        ReDim structFC_Param.FillParam(conMaxFillParams)
        ReDim structFC_Param.DrainParam(conMaxDrainParams)

        Try
            ' With XmlResolver set to Nothing, no external DTD or entity is fetched while the file
            ' is read. Exceptions from Read or from the Convert calls below are caught further
            ' down, where the file is closed and False is returned.
            XMLReader = New System.Xml.XmlTextReader(strFilePath) With {.XmlResolver = Nothing}

        Catch ex As Exception

            ' Returns before XMLReader, which is unassigned when construction fails, can be used.
            MsgBox("Unable to Open" & strFilePath, MsgBoxStyle.Critical, "Get Formula Control Parameters From XML")
            Return False

        End Try

        Try
            ' Skips every node until the start of the Group whose first attribute is gParamFC. If
            ' no such group exists this loop runs to EOF, the next loop never starts, and the
            ' struct is written with its initial values.
            While XMLReader.EOF = False

                XMLReader.Read()

                ' NodeType is tested first so GetAttribute(0) is only called on elements; an
                ' element with no attributes at all makes GetAttribute(0) throw, which the Catch
                ' below turns into False.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Group" AndAlso XMLReader.GetAttribute(0) = "gParamFC" Then
                    Exit While
                End If
            End While

            ' Each pass reads one node and runs it through the whole chain of Ifs. A group handler
            ' moves the reader forward and leaves it on the first node it does not consume, and
            ' the later Ifs in the same pass test that node; a node whose check sits earlier in
            ' the chain is passed over by the next pass's Read, which is why the file must list
            ' items in the order of these checks.
            Do While XMLReader.EOF = False

                XMLReader.Read()

                ' IsStartElement first calls MoveToContent, skipping whitespace and comments, so
                ' the checks below see the next element; reaching an end tag, such as the closing
                ' tag of gParamFC, or EOF ends the loop.
                If XMLReader.IsStartElement() = False Then Exit Do

                'Property #1
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nChemMinWaterLevel" Then
                    ' Properties are positional: attribute 0 holds the name and attribute 2 the
                    ' value, so attribute order in the file matters. Convert.ToDecimal parses with
                    ' the invariant culture, so the decimal separator is a point, as the file is
                    ' written.
                    structFC_Param.ChemMinWaterLevel = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)
                End If

                ' All top-level checks test the same current node and the names differ, so at most
                ' one of them assigns per node; a property listed twice leaves the later value.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nExtractMaxWaterLevel" Then
                    structFC_Param.ExtractMaxWaterLevel = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)
                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nSteamMinWaterLevel" Then
                    structFC_Param.SteamMinWaterLevel = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)
                End If

                ' PID groups have no slot level: properties are taken as they come, and whitespace
                ' and end tags are read past. The loop ends on the first element that is not Gain,
                ' IntegrationTime, DerivativeTime or FilterTime, normally the next sibling, which
                ' stays current for the checks further down this pass.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Group" AndAlso XMLReader.GetAttribute(0) = "SteamPID_Param" Then

                    ' Moves off the Group tag itself; left there, its tag would hit the Else and
                    ' end the loop at once.
                    XMLReader.Read()

                    Do While XMLReader.EOF = False

                        If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                            If XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Gain" Then
                                structFC_Param.SteamPID_Param.Gain = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "IntegrationTime" Then
                                structFC_Param.SteamPID_Param.IntegrationTime = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "DerivativeTime" Then
                                structFC_Param.SteamPID_Param.DerivativeTime = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "FilterTime" Then
                                structFC_Param.SteamPID_Param.FilterTime = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            Else
                                Exit Do

                            End If

                        End If

                        ' Reading after the test rather than before means the element that caused
                        ' Exit Do is not consumed.
                        XMLReader.Read()

                    Loop

                End If

                ' Expected shape: the ChemParam group holds slot groups named "[n]", each holding
                ' self-closing Property elements. The outer loop ends on the first end tag it
                ' reads, which is the ChemParam closing tag once the slots are done, or on an
                ' element that is not a slot group.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Group" AndAlso XMLReader.GetAttribute(0) = "ChemParam" Then

                    Do While XMLReader.EOF = False

                        XMLReader.Read()

                        ' Whitespace between slot groups is neither an end tag nor an element, so
                        ' it just leads to the next Read.
                        If XMLReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do

                        If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                            If XMLReader.Name = "Group" AndAlso Left(XMLReader.GetAttribute(0), 1) = "[" Then

                                strInput = XMLReader.GetAttribute(0)
                                ' Strips the first and last characters: "[3]" becomes "3" and
                                ' "[12]" becomes "12". A name of just "[" gives a negative length,
                                ' which makes Mid throw and fails the read.
                                strInput = Mid(strInput, 2, Len(strInput) - 2)
                                ' Convert.ToByte throws for text that is not a whole number from 0
                                ' to 255, ending the read through the Catch; the parsed number
                                ' then goes to LimitByte with 0 and conMaxChemicals as the range.
                                bytChemSlot = LimitByte(0, Convert.ToByte(strInput), conMaxChemicals)

                                ' Reads the slot's properties until the first end tag, so each
                                ' Property must be self-closing; one written with a closing tag
                                ' would end the slot there. An unknown property name also ends
                                ' this loop, and the outer loop's next Read moves past that
                                ' element.
                                Do While XMLReader.EOF = False

                                    XMLReader.Read()

                                    If XMLReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do

                                    If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                                        If XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Installed" Then
                                            ' Convert.ToBoolean accepts "True" or "False" in any
                                            ' case, with surrounding spaces; other text such as
                                            ' "1" throws and fails the whole read.
                                            structFC_Param.ChemParam(bytChemSlot).Installed = Convert.ToBoolean(XMLReader.GetAttribute(2))

                                        ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Name" Then
                                            ' Text properties are stored as written, but attribute
                                            ' 2 must exist, since GetAttribute with an index past
                                            ' the last attribute throws.
                                            structFC_Param.ChemParam(bytChemSlot).Name = XMLReader.GetAttribute(2)

                                        ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "UnitsPerSec" Then
                                            structFC_Param.ChemParam(bytChemSlot).UnitsPerSec = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                                        ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Units" Then
                                            structFC_Param.ChemParam(bytChemSlot).Units = XMLReader.GetAttribute(2)

                                        ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "bDisableSteam" Then
                                            structFC_Param.ChemParam(bytChemSlot).DisableSteam = Convert.ToBoolean(XMLReader.GetAttribute(2))

                                        Else
                                            Exit Do

                                        End If

                                    End If
                                Loop
                            Else
                                ' An element that is not a slot group ends the ChemParam handling;
                                ' it stays current, so the later checks in this pass can still
                                ' match it.
                                Exit Do
                            End If
                        End If
                    Loop

                End If

                ' Same slot scheme as ChemParam, with three properties per slot; the index is
                ' bounded to 0..4, the upper index of FillParam.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Group" AndAlso XMLReader.GetAttribute(0) = "FillParam" Then

                    Do While XMLReader.EOF = False

                        XMLReader.Read()

                        If XMLReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do

                        If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                            If XMLReader.Name = "Group" AndAlso Left(XMLReader.GetAttribute(0), 1) = "[" Then

                                strInput = XMLReader.GetAttribute(0)
                                strInput = Mid(strInput, 2, Len(strInput) - 2)
                                ' Same "[n]" parsing as ChemParam; a slot number above 255 fails
                                ' in Convert.ToByte before LimitByte sees it.
                                bytFillSlot = LimitByte(0, Convert.ToByte(strInput), conMaxFillParams)

                                Do While XMLReader.EOF = False

                                    XMLReader.Read()

                                    If XMLReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do

                                    If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                                        If XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Installed" Then
                                            structFC_Param.FillParam(bytFillSlot).Installed = Convert.ToBoolean(XMLReader.GetAttribute(2))

                                        ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "MeterInstalled" Then
                                            structFC_Param.FillParam(bytFillSlot).MeterInstalled = Convert.ToBoolean(XMLReader.GetAttribute(2))

                                        ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "K_Factor" Then
                                            structFC_Param.FillParam(bytFillSlot).K_Factor = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                                        Else
                                            Exit Do

                                        End If

                                    End If
                                Loop
                            Else
                                Exit Do
                            End If
                        End If
                    Loop

                End If

                ' Same slot scheme, with only Installed read per slot; the index is bounded to
                ' 0..2, the upper index of DrainParam.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Group" AndAlso XMLReader.GetAttribute(0) = "DrainParam" Then

                    Do While XMLReader.EOF = False

                        XMLReader.Read()

                        If XMLReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do

                        If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                            If XMLReader.Name = "Group" AndAlso Left(XMLReader.GetAttribute(0), 1) = "[" Then

                                strInput = XMLReader.GetAttribute(0)
                                strInput = Mid(strInput, 2, Len(strInput) - 2)
                                bytDrainSlot = LimitByte(0, Convert.ToByte(strInput), conMaxDrainParams)

                                Do While XMLReader.EOF = False

                                    XMLReader.Read()

                                    If XMLReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do

                                    If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                                        If XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Installed" Then
                                            structFC_Param.DrainParam(bytDrainSlot).Installed = Convert.ToBoolean(XMLReader.GetAttribute(2))

                                        Else
                                            ' Any property other than Installed ends the slot's
                                            ' loop, so a drain slot holding anything else loses
                                            ' what follows.
                                            Exit Do

                                        End If

                                    End If
                                Loop
                            Else
                                Exit Do
                            End If
                        End If
                    Loop

                End If

                ' When the DrainParam loop ended on its closing tag, the current node is an end
                ' tag and none of these checks match, so the properties after it are reached on
                ' later passes.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "DrainPeriod" Then
                    structFC_Param.DrainPeriod = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "DrainDuty" Then
                    structFC_Param.DrainDuty = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nLevelLowerDeadband" Then
                    structFC_Param.LevelLowerDeadband = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nLevelUpperDeadband" Then
                    structFC_Param.LevelUpperDeadband = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tLowLevelMaint" Then
                    ' Whole-number fields use Convert.ToInt32, so "12.5" or an empty value throws
                    ' a FormatException and fails the read.
                    structFC_Param.LowLevelMaint = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tFillWatchDog" Then
                    structFC_Param.FillWatchDog = Convert.ToInt32(XMLReader.GetAttribute(2))


                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tSteamWatchDog" Then
                    structFC_Param.SteamWatchDog = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tChemWatchDog" Then
                    structFC_Param.ChemWatchDog = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tDrainWatchDog" Then
                    structFC_Param.DrainWatchDog = Convert.ToInt32(XMLReader.GetAttribute(2))
                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tUnloadWatchDog" Then
                    structFC_Param.UnloadWatchDog = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tAutoAckWarning" Then
                    structFC_Param.AutoAckWarning = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nMaxMaintFills" Then
                    ' Convert.ToUInt16 accepts 0 to 65535; "-1" or "70000" raises an
                    ' OverflowException, which fails the read.
                    structFC_Param.MaxMaintFills = Convert.ToUInt16(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nMaxMaintSteams" Then
                    structFC_Param.MaxMaintSteams = Convert.ToUInt16(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tLvlSatisfied" Then
                    structFC_Param.LvlSatisfied = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "nLevelSamples" Then
                    structFC_Param.LevelSamples = Convert.ToUInt16(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "MaxCleanWeight" Then
                    structFC_Param.MaxCleanWeight = Convert.ToUInt16(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "SQLServerName" Then
                    ' The SQL Server settings are copied as text without conversion, so once
                    ' attribute 2 is present none of these four can make the read fail.
                    structFC_Param.SQLServerName = XMLReader.GetAttribute(2)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "SQLServerUserName" Then
                    structFC_Param.SQLServerUserName = XMLReader.GetAttribute(2)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "SQLServerPassword" Then
                    structFC_Param.SQLServerPassword = XMLReader.GetAttribute(2)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "SQLSeverdbName" Then
                    structFC_Param.SQLSeverdbName = XMLReader.GetAttribute(2)
                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "MaxFillLevel" Then
                    ' Byte fields accept 0 to 255; "300" overflows and fails the read.
                    structFC_Param.MaxFillLevel = Convert.ToByte(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "BalAttemptLimit" Then
                    structFC_Param.BalAttemptLimit = Convert.ToByte(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "ReverseDrains" Then
                    structFC_Param.ReverseDrains = Convert.ToBoolean(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "SteamSatisfyHoldTimer" Then
                    structFC_Param.SteamSatisfyHoldTimer = Convert.ToBoolean(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "HoldChemTimers" Then
                    structFC_Param.HoldChemTimers = Convert.ToBoolean(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "AmountWeightPrompt" Then
                    structFC_Param.AmountWeightPrompt = Convert.ToBoolean(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tLogOut" Then
                    structFC_Param.LogOut = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "tTrenchLvlOk" Then
                    structFC_Param.TrenchLvlOk = Convert.ToInt32(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "IgnoreTrenchFloatLvl" Then
                    structFC_Param.IgnoreTrenchSwLvl = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "ThirdWaterOverrideSec" Then
                    structFC_Param.ThirdWaterOverrideSec = Convert.ToUInt16(XMLReader.GetAttribute(2))

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "PurgeSecs" Then
                    structFC_Param.VOC_PurgeSecs = Convert.ToUInt16(XMLReader.GetAttribute(2))

                End If

                ' Same handling as SteamPID_Param; on exit the reader rests on the next sibling,
                ' so a VOC_CondenserPSI_Threshold property that follows is matched by the check
                ' below in this same pass.
                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Group" AndAlso XMLReader.GetAttribute(0) = "VOC_SteamPID_Param" Then

                    XMLReader.Read()

                    Do While XMLReader.EOF = False

                        If XMLReader.NodeType = Xml.XmlNodeType.Element Then

                            If XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "Gain" Then
                                structFC_Param.VOC_SteamPID_Param.Gain = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "IntegrationTime" Then
                                structFC_Param.VOC_SteamPID_Param.IntegrationTime = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "DerivativeTime" Then
                                structFC_Param.VOC_SteamPID_Param.DerivativeTime = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            ElseIf XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "FilterTime" Then
                                structFC_Param.VOC_SteamPID_Param.FilterTime = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                            Else
                                Exit Do

                            End If

                        End If

                        XMLReader.Read()

                    Loop

                End If

                If XMLReader.NodeType = Xml.XmlNodeType.Element AndAlso XMLReader.Name = "Property" AndAlso XMLReader.GetAttribute(0) = "VOC_CondenserPSI_Threshold" Then
                    structFC_Param.VOC_CondenserPSI_Threshold = Convert.ToDecimal(XMLReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)

                End If


            Loop
        Catch ex As Exception
            ' Closes the reader, then shows the exception text; structFC_Param is discarded, so a
            ' file that fails part way writes nothing to the database.
            XMLReader.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Get Formula Control Parameters From XML")
            Return False
        End Try

        ' Closed before the database writes, so the file is not held open while they run.
        XMLReader.Close()

        ' The first False stops the chain; nothing here undoes writes that already succeeded, and
        ' on any failure strXferInfo and MenuReady are left untouched.
        If PutFC_ParamDB(bytGroupID, structFC_Param) = False Then Return False

        If PutFC_ParamChemDB(bytGroupID, structFC_Param) = False Then Return False

        If PutFC_ParamFillDB(bytGroupID, structFC_Param) = False Then Return False

        If PutFC_ParamDrainDB(bytGroupID, structFC_Param) = False Then Return False

        ' A comma and line break are added only when text is already present: "" becomes
        ' "Transfered FC Parameters From USB." and "A" becomes "A," plus CRLF plus that sentence.
        If Len(strXferInfo) > 0 Then strXferInfo = strXferInfo & "," & vbCrLf

        strXferInfo = strXferInfo & "Transfered FC Parameters From USB."

        ' Reached only after the file was read and every database write returned True.
        MenuReady()

        Return True

    End Function


#End Region


End Module
