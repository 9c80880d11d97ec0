' Imports one group's formulas, or processes, from a folder into the database. The data comes from
' two files: a binary file of instruction steps and an XML file of per-formula headers and step
' names. LoadFormulasFromFiles opens the binary first, then calls GetFormParamFromXML, which
' parses the XML and stores headers and step names before any binary step is read. A later binary
' failure therefore leaves the XML data already stored. Both methods drive the progress bar and
' status label on frmMenu. Option Compare Text makes the = and <> string tests below
' case-insensitive.
Option Compare Text

Partial Module modSELRENO_CW


#Region "Emulate Formulas From/To Files"
    ''' <summary>
    ''' Returns True only after the binary opens, the XML step succeeds, every step record reads and
    ''' PutFormulasDB succeeds. Any eEO other than EO_Formulas selects the process files.
    ''' </summary>
    Public Function LoadFormulasFromFiles(ByVal bytGroupID As Byte, ByVal eEO As modSELRENO.EnumEditOptions, ByRef strXferInfo As String, ByVal FilePath As String) As Boolean
        ' Upper bounds are inclusive, so this holds 129 formulas of 256 steps, and the file must
        ' hold 129 * 256 * 12 = 396,288 bytes. A shorter file makes a read below throw, and the
        ' load fails with the error's message.
        Dim Formula(conMaxFormulas, conMaxInst) As ST_Formula
        Dim strData As String, bytFormula As Byte, bytStep As UInt16
        Dim FileStream As System.IO.FileStream, BinaryReader As System.IO.BinaryReader
        Dim strFilePath As String, strNotes As String, strFile As String
        ' IIf returns Object, so the chosen label is converted to String here; it appears in every
        ' message and in strXferInfo.
        Dim FormulaEO As String = IIf(eEO = modSELRENO.EnumEditOptions.EO_Formulas, "Formulas", "Processes")

        ' The bar's range matches the formula index, so its value can be set straight from
        ' bytFormula in the read loop.
        With frmMenu.progressBarStrip
            .Minimum = 0
            .Maximum = conMaxFormulas
            .Value = .Minimum
        End With

        Try
            strFile = IIf(eEO = modSELRENO.EnumEditOptions.EO_Formulas, "CW_01_F1.bin", "CW_01_FA1.bin")
            strFilePath = FilePath & "\" & strFile
            ' FileMode.Open throws when the file is absent, so a missing file is reported here
            ' before any XML or database work starts.
            BinaryReader = New System.IO.BinaryReader(System.IO.File.Open(strFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Get " & FormulaEO & " From " & FilePath)
            Return False
        End Try

        ' The reader is already open, so it is closed on this failure path as well as on the later
        ' ones.
        If GetFormParamFromXML(bytGroupID, eEO, FilePath) = False Then
            BinaryReader.Close()
            MsgBox("Unable to Get " & FormulaEO & " From " & FilePath, MsgBoxStyle.Critical, "Get Formula Parameters From XML")
            Return False
        End If

        bytFormula = 0
        FormulaEO = IIf(eEO = modSELRENO.EnumEditOptions.EO_Formulas, "Formulas", "Processes")
        frmMenu.status.Text = "Converting " & FormulaEO & " from Binary"
        Try
            For bytFormula = 0 To conMaxFormulas
                frmMenu.progressBarStrip.Value = bytFormula
                For bytStep = 0 To conMaxInst
                    ' Each step record is 12 bytes read little-endian: an Int32 instruction, three
                    ' UInt16 parameters and one more UInt16.
                    Formula(bytFormula, bytStep).eInst = BinaryReader.ReadInt32
                    Formula(bytFormula, bytStep).intParam1 = BinaryReader.ReadUInt16
                    Formula(bytFormula, bytStep).intParam2 = BinaryReader.ReadUInt16
                    Formula(bytFormula, bytStep).intParam3 = BinaryReader.ReadUInt16
                    ' The fourth UInt16 is discarded only to advance the stream; skipping it would
                    ' shift every later record by 2 bytes.
                    BinaryReader.ReadUInt16()
                Next
            Next
        Catch ex As Exception
            BinaryReader.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Get " & FormulaEO & " From " & FilePath)
            Return False
        End Try
        BinaryReader.Close()

        If PutFormulasDB(bytGroupID, Formula, eEO) = False Then
            Return False
        End If
        ' Successive transfers are joined with a comma and a line break, for example "Transfered
        ' Formulas From A," then "Transfered Processes From A".
        If Len(strXferInfo) > 0 Then
            strXferInfo = strXferInfo & "," & vbCrLf
        End If
        strXferInfo = strXferInfo & "Transfered " & FormulaEO & " From " & FilePath

        Return True
    End Function

    ''' <summary>
    ''' Returns False when the XML file cannot be opened or any node fails to parse; otherwise it
    ''' returns True once both store calls have run.
    ''' </summary>
    Public Function GetFormParamFromXML(ByVal bytGroupID As Byte, ByVal eEO As modSELRENO.EnumEditOptions, ByVal FilePath As String) As Boolean
        GetFormParamFromXML = False
        Dim xmlReader As System.Xml.XmlReader

        Try
            Dim strFile As String = IIf(eEO = modSELRENO.EnumEditOptions.EO_Formulas, "CW_01_FP.xml", "CW_01_FAP.xml")
            ' With XmlResolver set to Nothing, the reader does not fetch external DTDs or entities
            ' named in the file.
            xmlReader = New System.Xml.XmlTextReader(FilePath & "\" & strFile) With {.XmlResolver = Nothing}
        Catch ex As Exception
            MsgBox(Err.Description)
            Exit Function
        End Try

        Dim bytFormula As Byte
        Dim FormulaHD(conMaxFormulas) As ST_FormulaHD
        Dim [Step](conMaxFormulas, conMaxSteps) As modSELRENO.ST_FormulaStep
        Dim strData As String
        Dim bytStep As Byte
        ' TimeStamp values are seconds after this UTC epoch; for example, 86,400 gives exactly one
        ' day after it.
        Dim dtTimeStamp As Date = New Date(1970, 1, 1, 0, 0, 0, 0, System.DateTimeKind.Utc)
        Dim lngTimeStamp As UInt32

        Try
            ' Skips every node up to the Group element tagged gFormulaParam_xml. If none exists,
            ' the next loop never runs, and the empty arrays are still stored.
            Do While Not xmlReader.EOF
                xmlReader.Read()
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Group" AndAlso xmlReader.GetAttribute(0) = "gFormulaParam_xml" Then
                    Exit Do
                End If
            Loop

            Do While Not xmlReader.EOF
                xmlReader.Read()
                ' A group named "[12]" selects formula 12: Mid drops the first and last
                ' characters. A non-numeric name, or one above 255, throws and aborts the whole
                ' parse.
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Group" AndAlso Left(xmlReader.GetAttribute(0), 1) = "[" Then
                    strData = xmlReader.GetAttribute(0)
                    strData = Mid(strData, 2, Len(strData) - 2)
                    bytFormula = Convert.ToByte(strData)
                End If
                ' bytFormula persists across nodes, so every property after a "[n]" group applies
                ' to formula n until the next such group.
                bytFormula = LimitByte(0, bytFormula, conMaxFormulas)

                ' Updates the status and bar on every node read, not once per formula.
                frmMenu.status.Text = "Parsing Formula Header XML File, Formula: " & bytFormula
                frmMenu.Update()
                With frmMenu.progressBarStrip
                    .Minimum = 0
                    .Maximum = conMaxFormulas
                    .Value = bytFormula
                End With

                ' Properties are read by attribute position: attribute 0 is the key and attribute
                ' 2 the value, so the attribute order in the file matters.
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "Name" Then
                    FormulaHD(bytFormula).strName = xmlReader.GetAttribute(2)
                End If
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Group" AndAlso
                        xmlReader.GetAttribute(0) = "StepName" Then
                    ' This collects bracketed step names up to the group's end tag, so the element
                    ' after the group is read by the outer loop and checked like any other.
                    xmlReader.Read()
                    Do While Not xmlReader.EOF
                        If xmlReader.NodeType = Xml.XmlNodeType.EndElement Then Exit Do
                        If xmlReader.NodeType = Xml.XmlNodeType.Element Then
                            If xmlReader.Name <> "Property" OrElse
                                    Left(xmlReader.GetAttribute(0), 1) <> "[" Then
                                ' Leaves the reader on this element, so the property checks below
                                ' still examine it in this same pass.
                                Exit Do
                            Else
                                strData = xmlReader.GetAttribute(0)
                                strData = Mid(strData, 2, Len(strData) - 2)
                                bytStep = Convert.ToByte(strData)
                                ' Only step names 0..64 fit [Step], although the binary holds 256
                                ' steps, so names of later steps are skipped.
                                If bytStep <= conMaxSteps Then [Step](bytFormula, bytStep).strName = xmlReader.GetAttribute(2)
                            End If
                        End If
                        xmlReader.Read()
                    Loop
                End If
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "MaxCleanWeight" Then
                    ' Convert.ToUInt16 throws on text outside 0..65535. Any throw closes the
                    ' reader and returns False, and nothing from the XML is stored.
                    FormulaHD(bytFormula).MaxCleanWeight = Convert.ToUInt16(xmlReader.GetAttribute(2))
                End If
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "DryerFormula" Then
                    FormulaHD(bytFormula).FinishingData.DryerFormula = Convert.ToUInt16(xmlReader.GetAttribute(2))
                End If
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "Notes" Then
                    FormulaHD(bytFormula).Notes = xmlReader.GetAttribute(2)
                End If

                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "TimeStamp" Then
                    lngTimeStamp = Convert.ToUInt32(xmlReader.GetAttribute(2))
                    ' With the epoch above, a stored value of 3,600 becomes one hour after it.
                    FormulaHD(bytFormula).TimeStamp = dtTimeStamp.AddSeconds(lngTimeStamp)
                End If

                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "WetOutRatio" Then
                    ' Read with the invariant culture, so the decimal separator is always a point,
                    ' as the file is written.
                    FormulaHD(bytFormula).WetOutRatio = Convert.ToDecimal(xmlReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)
                End If
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "SoilFactor" Then
                    ' This uses the invariant culture, like WetOutRatio, so a value such as "1.25"
                    ' parses the same under any regional setting.
                    FormulaHD(bytFormula).SoilFactor = Convert.ToDecimal(xmlReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)
                End If
                If xmlReader.NodeType = Xml.XmlNodeType.Element AndAlso xmlReader.Name = "Property" AndAlso
                        xmlReader.GetAttribute(0) = "ExtractedWaterRetention" Then
                    FormulaHD(bytFormula).ExtractedWaterRetention = Convert.ToDecimal(xmlReader.GetAttribute(2), System.Globalization.CultureInfo.InvariantCulture)
                End If
            Loop
        Catch ex As Exception
            xmlReader.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Get Formula Parameters From XML")
            Exit Function
        End Try
        xmlReader.Close()

        ' Both arrays are stored whole, so formulas or steps absent from the XML are written with
        ' their default values.
        PutFormulaProcHDsDB(bytGroupID, FormulaHD, eEO)
        PutFormulasStepsDB(bytGroupID, [Step], eEO)

        Return True

    End Function

#End Region

End Module
