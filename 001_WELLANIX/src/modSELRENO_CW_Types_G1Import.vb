Imports System.IO


Partial Module modSELRENO_CW

    'SELRENO C/W Instructions
    Public Enum E_INSTRUCTIONS
        INST_LOWER_LIMIT = 0
        INST_EOF = 1                'Initialize non-executed steps end of formula null
        INST_BLANK = 2
        INST_CYL_MVMNT = 3          'P1 Param = CMT_xxx
        INST_FWD_REV_DWELL = 4
        INST_STEP_TIME = 5          'P1 Param = Time In 10ths of Sec(SEC10TH)
        INST_FILL_VOL = 6           'P1 = Qty Untils, P2 = Pulses Per Unit, P3 = Water Temp
        INST_LEVEL_TEMP = 7         'P1 Param = Water Level, P2 Param = Temp Dead Band Low, P3 Param = Temp Dead Band High
        INST_ZONE_WATERS = 8        'P1 = HeatSetting, P2 = FillSetting, P3 = EngineerSetting WATER_TYPE Values Hot/Cold/CHEM_xxx
        INST_STEAM = 9              'P1 Param = Steam Units In Minutes, P2 Param = Steam Temp Lower Limit
        INST_CHEM = 10              'P1 Param = Chem AddRate, P2 Param = CHEM_CHAN ID, P3 Param = Chem Time In 10ths Secs
        INST_TIMED_DRAIN = 11       'P1 Param = PumpDuration In 10ths Of Secs, SO4 = 10 SECs, P2 Param = DrainRestDuration
        INST_STEP_DRAIN = 12        'P1 Param = Drain Type, P2 Param = DrainLoops If Applicable , P3 Unused
        INST_G_FORCE_EXIT = 13      'P1 Param = G Unit, P2 Param = Mins To Spin, P3 Param Spin Mode, P4 Param Unload Mode
        INST_OPERATOR_SIG = 14
        INST_REF_ACTION = 15
        INST_VOC_STRIP = 16
        INST_VOC_NO_SOLVENT_EXIT = 17
        INST_UPPER_LIMIT = 18
    End Enum

    'SELRENO C/W Cylinder Movement Modes Parameters
    Public Enum E_CYL_MVMNT_TYPES
        CMT_WASH_DEF = 0
        CMT_WASH_RPM = 1
        CMT_SHAKEOUT_DEF = 2
        CMT_SHAKEOUT_RPM = 3
        CMT_SPIN_DRAIN_DEF = 4
        CMT_SPIN_DRAIN_RPM = 5
        CMT_EXTRACT_LOW = 6
        CMT_EXTRACT_MED = 7
        CMT_EXTRACT_HIGH = 8
        CMT_EXTRACT_RPM = 9
        CMT_AUTO_UNLOAD_DEF = 10
        CMT_AUTO_UNLOAD_RPM = 11
        CMT_UL = 12
    End Enum

    'SELRENO C/W Water Types Used In Instruction Parameteters
    Public Enum E_WATER_TYPES
        WT_UNDEFINED = 0
        WT_FRESH_COLD = 1           'INST_ZONE_WATERS
        WT_FRESH_HOT = 2            'INST_ZONE_WATERS
        WT_3RD = 3                  'INST_ZONE_WATERS
        WT_UL = 4
    End Enum

    'SELRENO C/W Waters Used In INST_ZONE_WATERS Parameter 3
    Public Enum E_WATERS
        WATERS_NONE = 0
        WATERS_000C = 1         'Fresh Water 0, Heat 0, Post Heat 0, Cold ON
        WATERS_00H0 = 2         'Fresh Water 0, Heat 0, Post Heat ON, Cold 0
        WATERS_00HC = 3         'Fresh Water 0, Heat 0, Post Heat ON, Cold ON
        WATERS_0300 = 4         'Fresh Water 0, Heat ON, Post Heat 0, Cold 0
        WATERS_030C = 5         'Fresh Water 0, Heat ON, Post Heat 0, Cold ON
        WATERS_03H0 = 6         'Fresh Water 0, Heat ON, Post Heat ON, Cold 0 
        WATERS_03HC = 7         'Fresh Water 0, Heat ON, Post Heat ON, Cold ON 
        WATERS_4000 = 8         'Fresh Water ON, Heat 0, Post Heat 0, Cold 0
        WATERS_400C = 9         'Fresh Water ON, Heat 0, Post Heat 0, Cold ON
        WATERS_40H0 = 10        'Fresh Water ON, Heat 0, Post Heat ON, Cold 0
        WATERS_40HC = 11        'Fresh Water ON, Heat 0, Post Heat ON, Cold ON
        WATERS_4300 = 12        'Fresh Water ON, Heat ON, Post Heat 0, Cold 0
        WATERS_430C = 13        'Fresh Water ON, Heat ON, Post Heat 0, Cold ON
        WATERS_43H0 = 14        'Fresh Water ON, Heat ON, Post Heat ON, Cold 0
        WATERS_43HC = 15        'Fresh Water ON, Heat ON, Post Heat ON, Cold ON
        WATERS_UL = 16
    End Enum

    'SELRENO C/W Structure For Formula Instructions With Parameters
    Structure ST_Formula
        Dim eInst As E_INSTRUCTIONS
        Dim intParam1 As UInt16 '0-65,535
        Dim intParam2 As UInt16 '0-65,535
        Dim intParam3 As UInt16 '0-65,535
        Dim intParam4 As UInt16 '0-65,535
    End Structure

    'Used For Formula Finishing Data
    Structure ST_FinishingData
        Dim DryerFormula As Byte
    End Structure

    ' Structure For Formula Header Information Record
    Structure ST_FormulaHD
        <VBFixedString(conFormulaNameLen)> Dim strName As String
        Dim MaxCleanWeight As UInt16
        Dim FinishingData As ST_FinishingData
        <VBFixedString(255)> Dim Notes As String
        Dim TimeStamp As DateTime
        Dim WetOutRatio As Decimal
        Dim SoilFactor As Decimal
        Dim ExtractedWaterRetention As Decimal
    End Structure

    Public Structure ST_PARAM_FILL
        Dim Installed As Boolean
        Dim MeterInstalled As Boolean
        Dim K_Factor As Decimal
    End Structure

    Public Structure ST_PARAM_DRAIN
        Dim Installed As Boolean
    End Structure

    Public Structure ST_PARAM_CHEM     'Settings For Each Of The 8 Channels
        Dim Installed As Boolean                '                True = Installed False = Not Installed
        <VBFixedString(30)> Dim Name As String  'Name Associated With Instruction
        Dim UnitsPerSec As Decimal              'Number Of Units (i.e. Dry Foam Units) Dispensed Per Second
        <VBFixedString(5)> Dim Units As String  'Dispensing UOM i.e. "DF", "oz", etc...
        Dim DisableSteam As Boolean             'Disable Steam during Chemical Instruction True = Disable
    End Structure

    'SELRENO C/W Parameter Factory Config Structure Settings
    Public Structure MTPIDParametersType
        Dim Gain As Decimal
        Dim IntegrationTime As Decimal
        Dim DerivativeTime As Decimal
        Dim FilterTime As Decimal
    End Structure

    Public Structure ST_ParamFC
        Dim ChemMinWaterLevel As Decimal            'ChemMinWaterLevel            331     <String Value=’ChemMinWaterLevel'/>
        Dim ExtractMaxWaterLevel As Decimal         'ExtractMaxWaterLevel         333     <String Value=’ExtractMaxWaterLevel'/>
        Dim SteamMinWaterLevel As Decimal           'SteamMinWaterLevel           332     <String Value=’SteamMinWaterLevel'/>
        Dim SteamPID_Param As MTPIDParametersType   'SteamTemp 0                  340     <String Value='SteamTemp 0'/>
        Dim ChemParam() As ST_PARAM_CHEM            'ChemParam(Chem)              341-348 <String Value=’ChemParam(1)’ />
        Dim FillParam() As ST_PARAM_FILL            'FillParam(0)                 500     <String Value='FillParam(0)'/>
        Dim DrainParam() As ST_PARAM_DRAIN          'DrainParam(0)                501     <String Value='DrainParam(0)'/>
        Dim DrainPeriod As Decimal                  'DrainPeriod                  502     <String Value='DrainPeriod'/>
        Dim DrainDuty As Decimal                    'DrainDuty                    503     <String Value='DrainDuty'/>
        Dim LevelLowerDeadband As Decimal           'LevelLowerDeadband           504     <String Value='LevelLowerDeadband'/>
        Dim LevelUpperDeadband As Decimal           'LevelUpperDeadband           505     <String Value='LevelUpperDeadband'/>
        Dim LowLevelMaint As Integer            'LowLevelMaint                506     <String Value='LowLevelMaint'/>
        Dim FillWatchDog As Integer             'FillWatchDog                 507     <String Value='FillWatchDog'/>
        Dim SteamWatchDog As Integer            'SteamWatchDog                508     <String Value='SteamWatchDog'/>
        Dim ChemWatchDog As Integer             'ChemWatchDog                 509     <String Value='ChemWatchDog'/>
        Dim DrainWatchDog As Integer            'DrainWatchDog                510     <String Value='DrainWatchDog'/>
        Dim UnloadWatchDog As Integer           'UnLoadWatchDog               511     <String Value='UnLoadWatchDog'/>
        Dim AutoAckWarning As Integer           'AutoAckWarning               512     <String Value='AutoAckWarning'/>
        Dim MaxMaintFills As UInt16             'MaxMaintFills                513     <String Value='MaxMaintFills'/>
        Dim MaxMaintSteams As UInt16            'MaxMaintSteams               514     <String Value='MaxMaintSteams'/>
        Dim LvlSatisfied As Integer             'LvlSatisfied                 515     <String Value='LvlSatisfied'/>
        Dim LevelSamples As UInt16              'Level Samples                516     <String Value='LevelSamples'/>
        Dim MaxCleanWeight As UInt16            'Max Clean Weight             417     <String Value='MaxCleanWeight'/>
        <VBFixedString(30)> Dim SQLServerName As String             'SQL Server Name              309     <String Value='SQLServerName'/>
        <VBFixedString(30)> Dim SQLServerUserName As String         'SQL Server User Name         310     <String Value='SQLServerUserName'/>
        <VBFixedString(30)> Dim SQLServerPassword As String         'SQL Server Password          311     <String Value='SQLServerPassword'/>
        <VBFixedString(30)> Dim SQLSeverdbName As String            'SQL Server Database Name     312     <String Value='SQLSeverdbName'/>
        Dim MaxFillLevel As Byte                'MaxFillLevel                 313     <String Value='MaxFillLevel'/>
        Dim BalAttemptLimit As Byte             'BalAttemptLimit              314     <String Value='BalAttemptLimit'/>
        Dim ReverseDrains As Boolean            'Reverse Drains               315     <String Value="ReverseDrains"/>
        Dim SteamSatisfyHoldTimer As Boolean    'Steam Satisfy Hold Timer     317     <String Value="SteamSatisfyHoldTimer"/>
        Dim HoldChemTimers As Boolean           'HoldChemTimeers              316     <String Value="HoldChemTimers"/>
        Dim AmountWeightPrompt As Boolean
        ' Logout System Variable Settings 1= Stay, 2= On Formula End, 3= On Program End
        Dim LogOut As Integer                   'LogOut                       318     <String Value='LogOut'/>
        Dim TrenchLvlOk As Integer              'TrenchLvlOk                  319     <String Value='TrenchLvlOk'/>
        Dim IgnoreTrenchSwLvl As Decimal        'IgnoreTrenchSwLvl            320     <String Value='IgnoreTrenchSwLvl'/>
        Dim ThirdWaterOverrideSec As UInt16     'ThirdWaterOverride           304
        Dim VOC_PurgeSecs As UInt16
        Dim VOC_SteamPID_Param As MTPIDParametersType
        Dim VOC_CondenserPSI_Threshold As Decimal
    End Structure

    Public Enum E_DRAIN_TYPES
        DT_UNDEFINED = 0
        DT_WASTE = 1                'INST_STEP_DRAIN, INST_TIMED_DRAIN
        DT_2ND = 2                  'INST_STEP_DRAIN
        DT_UL = 3                   'INST_STEP_DRAIN, INST_TIMED_DRAIN
    End Enum

    'Machine Types used for Button Configuration and ManProc Buttons
    Public Enum E_MACHINE_TYPES
        MT_SideLoader = 0
        MT_OpenPocket = 1
        MT_VOC = 2
    End Enum

    Public Structure FollowLaundryClass_Typ
        Dim InsertFormula As Byte
    End Structure

    Public Structure LaundryClass_Typ 'Laundry Classification Data
        <VBFixedString(30)> Dim Name As String     '= "Ordinary Cotton"
        Dim FollowLaundryClass() As FollowLaundryClass_Typ
    End Structure

    Public Structure ST_FormulaPocClipboard
        Dim Instructions As UInt16
        Dim Steps As UInt16
        Dim FirstStepNameSelected As Boolean
        Dim Formula() As ST_Formula
        Dim stStep() As ST_FormulaStep  'F_PocSwing Step Data Structure
    End Structure

    Structure FormulaG1_Struct
        Dim intLevel As Short           '= Water Level
        Dim intTemp As Short            '= Water Temp
        Dim intTime As Short            '= Cycle Time Stored In 10ths Of Secs
        Dim intVol1 As Short            '= Pulse Count From 1st Water Meter
        Dim intVol2 As Short            '= Pulse Count From 2nd Water Meter
        Dim bytPrompt As Byte          '= Prompts
        Dim bytDummy2 As Byte          '= Unused
        Dim bytOutput0 As Byte         '= Bit 0=ColF,1=WF,2=HF,3=SteamF,4=SusF,5=Pump,6=MainF,7=STF, 8=GF1,9=GF2,10=GF3,11=GF4,12=GF5,13=GF6,14=GF7,15=GF8
        Dim bytOutput1 As Byte         '= Bit 0=O2F,1=MF1,2=MF2,3MF3,4=ColQc,5=HotF,6=Shuttle,7=SF1, 8=OA1,9=OA2,10=OA3,11=OA4,12=QD1,13=QD2,14=QD3,15=QD4
        Dim bytOutput2 As Byte         '= Bit 0=Bleach,1=SF2,2=SF3,3=SF4,4=SF5,5=SF6,6=SF7,7=SF8, 8=Fh1,9=Fh2,10=Fh3,11=Fh4,12=Fh5,13=Fh6,14=Fh7,15=Fh8
        Dim bytOutput3 As Byte         '= Bit 0=Fh9, 1=SF9,2=Vc1,3=Vc2,4=VC3,5=VA,6=VB,7=A1
    End Structure

    Structure FormulaHD_G1_Struct
        <VBFixedString(conFormulaNameLen)> Dim strName As String 'Formula Name
        Dim bytDummy1 As Byte
        Dim bytDummy2 As Byte
        Dim intTargetWt As UInt16  'Default Pounds Per Cycle
    End Structure

    ' Structure For G1 Factory Configuration Setup Values
    Structure ST_FC_SETUPS_G1
        Dim nTempLowerDeadband As Short
        Dim nTempUpperDeadband As Short
        Dim nOptWord1 As UInt16
    End Structure

    Public Sub USB_ImportG1Formulas(ByVal bytGroupID As Byte, ByRef strXferInfo As String)
        ' Index 0 of each dimension is left unused. Formulas run 1-128 and instructions 1-255,
        ' matching the limit in IncInst. Columns past the last written instruction keep eInst 0,
        ' INST_LOWER_LIMIT.
        Dim stFormula(conMaxFormulas, conMaxInst) As ST_Formula
        Dim stFormulaHD(conMaxFormulas) As ST_FormulaHD

        Dim intRow As UInt16, intCol As UInt16, uintMask As UInt16
        Dim bytLoopCnt As Byte, bytRow As Byte, bytCol As Byte
        Dim bolTestBits() As Boolean
        Dim stParamFC_G1 As ST_FC_SETUPS_G1

        ' Each old formula holds 64 steps, indexed 1-64.
        Dim stFormulaG1(conMaxFormulas, conNUM_STEPS_G1) As FormulaG1_Struct
        Dim stFormulaHD_G1(conMaxFormulas) As FormulaHD_G1_Struct
        Dim strFileName As String
        Dim reader As BinaryReader = Nothing

        ' The deadbands and option word read here feed the level, temperature and zone-water
        ' conversions below.
        F_GetFC_StupsG1(stParamFC_G1)      'Get Factory Configuration Setup Values

        ' Both files are read from the same fixed folder on the drive named in
        ' My.Settings.USB_Drive.
        strFileName = My.Settings.USB_Drive + "\Ixbemex\20_01f64.bin"

        Try
            frmMenu.status.Text = "Converting Formulas from Binary"
            ' A missing file, or one shorter than 128 × 64 × 16 = 131,072 bytes, raises an
            ' exception here or in the reads. The Catch then closes the file, shows a message and
            ' ends the import with nothing saved.
            reader = New BinaryReader(File.Open(strFileName, FileMode.Open, FileAccess.Read))
            ' Each step is 16 bytes, five little-endian Int16 values then six bytes, stored
            ' formula by formula. The read order must match the file exactly or every later step
            ' shifts.
            For bytRow = 1 To conMaxFormulas
                For bytCol = 1 To conNUM_STEPS_G1
                    stFormulaG1(bytRow, bytCol).intLevel = reader.ReadInt16     '= Water Level
                    stFormulaG1(bytRow, bytCol).intTemp = reader.ReadInt16      '= Water Temp
                    stFormulaG1(bytRow, bytCol).intTime = reader.ReadInt16      '= Cycle Time Stored In 10ths Of Secs
                    stFormulaG1(bytRow, bytCol).intVol1 = reader.ReadInt16      '= Pulse Count From 1st Water Meter
                    stFormulaG1(bytRow, bytCol).intVol2 = reader.ReadInt16      '= Pulse Count From 2nd Water Meter
                    stFormulaG1(bytRow, bytCol).bytPrompt = reader.ReadByte     '= Prompts
                    stFormulaG1(bytRow, bytCol).bytDummy2 = reader.ReadByte     '= Unused
                    stFormulaG1(bytRow, bytCol).bytOutput0 = reader.ReadByte    '= Bit 0=ColF,1=WF,2=HF,3=SteamF,4=SusF,5=Pump,6=MainF,7=STF, 8=GF1,9=GF2,10=GF3,11=GF4,12=GF5,13=GF6,14=GF7,15=GF8
                    stFormulaG1(bytRow, bytCol).bytOutput1 = reader.ReadByte    '= Bit 0=O2F,1=MF1,2=MF2,3MF3,4=ColQc,5=HotF,6=Shuttle,7=SF1, 8=OA1,9=OA2,10=OA3,11=OA4,12=QD1,13=QD2,14=QD3,15=QD4
                    stFormulaG1(bytRow, bytCol).bytOutput2 = reader.ReadByte    '= Bit 0=Bleach,1=SF2,2=SF3,3=SF4,4=SF5,5=SF6,6=SF7,7=SF8, 8=Fh1,9=Fh2,10=Fh3,11=Fh4,12=Fh5,13=Fh6,14=Fh7,15=Fh8
                    stFormulaG1(bytRow, bytCol).bytOutput3 = reader.ReadByte    '= Bit 0=Fh9, 1=SF9,2=Vc1,3=Vc2,4=VC3,5=VA,6=VB,7=A1
                Next
            Next
            reader.Close()
        Catch ee As Exception
            If reader IsNot Nothing Then reader.Close()
            MsgBox(ee.Message, MsgBoxStyle.Critical, "Formula Import Error")
            Exit Sub
        End Try

        frmMenu.status.Text = "Reading Formula Headers from Seperated Value File"

        ' Read Formula Header Values From Seperated Value File 20_01FP.tsv
        Try
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(My.Settings.USB_Drive + "\Ixbemex\20_01FP.tsv")
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(ControlChars.Tab)
                ' Line n of the file fills header n, starting at 1, so the file carries no heading
                ' line. A 129th line indexes past stFormulaHD_G1, and the outer Catch ends the
                ' import with nothing saved.
                bytRow = 0
                Do While Not MyReader.EndOfData
                    bytRow = bytRow + 1
                    Try
                        Dim currentRow As String() = MyReader.ReadFields()
                        Dim currentField As String
                        Dim intColCnt As Byte = 0
                        For Each currentField In currentRow
                            If intColCnt = 0 Then
                                ' The first field is the target weight. A non-numeric value throws
                                ' InvalidCastException, which the inner Catch does not take, so
                                ' the outer Catch stops the whole import.
                                stFormulaHD_G1(bytRow).intTargetWt = CType(currentField, UInt16)
                            Else
                                ' Every field after the first overwrites the name, so with extra
                                ' columns the last field wins.
                                stFormulaHD_G1(bytRow).strName = currentField
                            End If
                            intColCnt += 1
                        Next
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' Only malformed lines are skipped. Their header keeps an empty name and
                        ' weight 0, and the row count has already advanced, so later lines stay
                        ' aligned with their formulas.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                Loop
            End Using
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical, "Formula Import Error")
            Exit Sub
        End Try

        ' All 128 formulas are converted and saved, whether or not the file holds data for them.
        intRow = 1
        Do
            ' intCol restarts for each formula while bytLoopCnt walks the old steps, so one old
            ' step can become several new instructions.
            intCol = 0
            bytLoopCnt = 1
            Do
                ' Instructions for one old step are appended in a fixed order: movement, operator
                ' signal, drains, level and zones, steam, chemicals, then step time or EOF. The
                ' step time or EOF is therefore the last instruction for that step.
                bolTestBits = modBitFunctions.ConvBytesToBoolArr(stFormulaG1(intRow, bytLoopCnt).bytOutput0, stFormulaG1(intRow, bytLoopCnt).bytOutput1, stFormulaG1(intRow, bytLoopCnt).bytOutput2, stFormulaG1(intRow, bytLoopCnt).bytOutput3)
                'Parse Bit 8(OA1) and Bit 10(OA3) To Create *Shakeout* Instruction
                If bolTestBits(8) Or bolTestBits(10) Then
                    ' The ElseIf chain yields at most one movement instruction per step. Priority
                    ' runs shakeout (bit 8 or 10), spin drain, extract low, med, high, then wash.
                    ' For example, bits 9 and 13 together give spin drain only.
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CYL_MVMNT
                    stFormula(intRow, intCol).intParam1 = E_CYL_MVMNT_TYPES.CMT_SHAKEOUT_DEF
                    'Parse Bit 9(OA2) To Create *Spin Drain* Instruction
                ElseIf bolTestBits(9) Then
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CYL_MVMNT
                    stFormula(intRow, intCol).intParam1 = E_CYL_MVMNT_TYPES.CMT_SPIN_DRAIN_DEF
                    'Parse Bit 11(QDOA4) To Create *Extract Low* Instruction
                ElseIf bolTestBits(11) Then
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CYL_MVMNT
                    stFormula(intRow, intCol).intParam1 = E_CYL_MVMNT_TYPES.CMT_EXTRACT_LOW
                    'Parse Bit 12(QDOA5) To Create *Extract Med* Instruction
                ElseIf bolTestBits(12) Then
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CYL_MVMNT
                    stFormula(intRow, intCol).intParam1 = E_CYL_MVMNT_TYPES.CMT_EXTRACT_MED
                    'Parse Bit 13(QDOA6) To Create *Extract High* Instruction
                ElseIf bolTestBits(13) Then
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CYL_MVMNT
                    stFormula(intRow, intCol).intParam1 = E_CYL_MVMNT_TYPES.CMT_EXTRACT_HIGH
                    'Parse Bit 15(QDOA8) not set then Create *Wash Instruction*
                ElseIf Not (bolTestBits(15)) And (stFormulaG1(intRow, bytLoopCnt).intTime > 0) Then
                    ' Wash needs both bit 15 clear and a step time above 0. A step with no
                    ' movement bits and time 0 gets no movement instruction.
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CYL_MVMNT
                    stFormula(intRow, intCol).intParam1 = E_CYL_MVMNT_TYPES.CMT_WASH_DEF
                End If


                'Process Bit 3 To Create Operator Signal Instruction
                If bolTestBits(3) Then
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_OPERATOR_SIG
                End If

                If (bolTestBits(4) Or bolTestBits(6)) Then
                    If bolTestBits(4) Then      'Parse Bit 4
                        If IncInst(intCol) = False Then Exit Do
                        stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_STEP_DRAIN
                        ' Bit 4 gives drain type 1 (DT_WASTE) and bit 6 gives type 2 (DT_2ND).
                        ' With both set the step gets two drain instructions, waste first.
                        stFormula(intRow, intCol).intParam1 = E_DRAIN_TYPES.DT_WASTE
                    End If
                    If bolTestBits(6) Then                     'Parse Bit 6
                        If IncInst(intCol) = False Then Exit Do
                        stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_STEP_DRAIN
                        stFormula(intRow, intCol).intParam1 = E_DRAIN_TYPES.DT_2ND
                    End If
                End If

                'Process Water Levels & Targets and Water Zones If Level > 0
                If stFormulaG1(intRow, bytLoopCnt).intLevel > 0 Then
                    'Setup Water Level Instruction
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_LEVEL_TEMP
                    ' The intLevel > 0 guard keeps this conversion within UInt16 range.
                    stFormula(intRow, intCol).intParam1 = CType(stFormulaG1(intRow, bytLoopCnt).intLevel, UInt16)
                    ' The lower deadband is subtracted only when the temperature exceeds it, so P2
                    ' stays 0 instead of going negative. Example: temp 140, lower 5, upper 3 gives
                    ' P2 135 and P3 143.
                    If stFormulaG1(intRow, bytLoopCnt).intTemp > stParamFC_G1.nTempLowerDeadband Then stFormula(intRow, intCol).intParam2 = CType(stFormulaG1(intRow, bytLoopCnt).intTemp - stParamFC_G1.nTempLowerDeadband, UInt16)
                    ' A zero temperature leaves P3 at 0.
                    If stFormulaG1(intRow, bytLoopCnt).intTemp > 0 Then stFormula(intRow, intCol).intParam3 = CType(stFormulaG1(intRow, bytLoopCnt).intTemp + stParamFC_G1.nTempUpperDeadband, UInt16)

                    'Setup Water Zone Instructions
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_ZONE_WATERS
                    Dim nOPTWD1 As Boolean
                    nOPTWD1 = CBool(stParamFC_G1.nOptWord1 And 1)
                    ' The zone-water branches split on bits 0 and 1 and on whether bit 5, or bit
                    ' 14 together with nOPTWD1, is set. VB gives And higher precedence than Or, so
                    ' the unbracketed "bolTestBits(5) Or nOPTWD1 And bolTestBits(14)" in the later
                    ' branches tests the same thing as the bracketed form here.
                    If (bolTestBits(5) Or (nOPTWD1 And bolTestBits(14))) And Not (bolTestBits(0)) And bolTestBits(1) Then
                        ' With a set temperature the third parameter starts at WATERS_NONE.
                        ' Without one, all three start at WATERS_00H0.
                        If stFormulaG1(intRow, bytLoopCnt).intTemp > 0 Then
                            stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_00H0
                            stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_00H0
                            stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_NONE
                        Else
                            stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_00H0
                            stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_00H0
                            stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_00H0
                        End If
                        ' Bit 5 ORs 4 (2^2) into each zone parameter and the bit 14 term ORs 8
                        ' (2^3). In E_WATERS these bits are the Heat and Fresh Water flags.
                        ' Example: WATERS_00H0 (2) with both set becomes 2 Or 4 Or 8 = 14,
                        ' WATERS_43H0. IIf hands back a Double, which CUShort turns into 4, 8 or
                        ' 0.
                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                        'Process Waters If FillCold Or Trench OVFL = 1 And Trench = 1 And Fresh Water = 0
                    ElseIf (bolTestBits(5) Or nOPTWD1 And bolTestBits(14)) And bolTestBits(0) And Not (bolTestBits(1)) Then
                        ' With a set temperature the first parameter starts at WATERS_NONE.
                        ' Without one, all three start at WATERS_000C.
                        If stFormulaG1(intRow, bytLoopCnt).intTemp > 0 Then
                            stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_NONE
                            stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_000C
                            stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_000C
                        Else
                            stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_000C
                            stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_000C
                            stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_000C
                        End If
                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                        'Process Waters If FillCold Or Trench OVFL = 0 And Trench = 0 And Fresh Water = 0
                    ElseIf (bolTestBits(5) Or nOPTWD1 And bolTestBits(14)) And Not (bolTestBits(0) Or bolTestBits(1)) Then
                        ' With neither bit 0 nor bit 1 set, all three zones start at WATERS_NONE
                        ' and hold only the mask bits. For example, bit 5 alone gives 4,
                        ' WATERS_0300.
                        stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_NONE
                        stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_NONE
                        stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_NONE
                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                    ElseIf Not (bolTestBits(0)) And bolTestBits(1) And Not (bolTestBits(5) Or nOPTWD1 And bolTestBits(14)) Then
                        'Bit 1 Not Bit 0
                        stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_00H0
                        ' No mask step follows because this branch runs only when bit 5 and the
                        ' bit 14 term are both clear, so the masks would add 0.
                        stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_00HC
                        stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_00HC
                    ElseIf bolTestBits(0) And Not (bolTestBits(1)) And Not (bolTestBits(5) Or nOPTWD1 And bolTestBits(14)) Then
                        'Not Bit 1 And Bit 0
                        stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_00HC
                        ' As in the branch above, bit 5 and the bit 14 term are clear here, so no
                        ' masks are needed.
                        stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_00HC
                        stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_000C
                    Else
                        'Bit 1 And Not Bit 0 Or Bit 1 And Bit 0
                        If stFormulaG1(intRow, bytLoopCnt).intTemp > 0 Then
                            ' This branch runs when bits 0 and 1 are both set, or when none of
                            ' bits 0, 1, 5 and the bit 14 term applies. In the second case both
                            ' masks below add 0.
                            stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_00H0
                            stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_00HC
                            stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_000C
                        Else
                            stFormula(intRow, intCol).intParam1 = E_WATERS.WATERS_00HC
                            stFormula(intRow, intCol).intParam2 = E_WATERS.WATERS_00HC
                            stFormula(intRow, intCol).intParam3 = E_WATERS.WATERS_00HC
                        End If

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam1 = stFormula(intRow, intCol).intParam1 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam2 = stFormula(intRow, intCol).intParam2 Or uintMask

                        uintMask = CUShort(IIf(bolTestBits(5), 2 ^ 2, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                        uintMask = CUShort(IIf(nOPTWD1 And bolTestBits(14), 2 ^ 3, 0))
                        stFormula(intRow, intCol).intParam3 = stFormula(intRow, intCol).intParam3 Or uintMask
                    End If

                End If
                'Process Bit 2(Steam) To Create Steam Instruction
                If bolTestBits(2) Then
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_STEAM
                    stFormula(intRow, intCol).intParam1 = 1
                    ' P1 is fixed at 1 and P2 takes the stored step temperature as the steam lower
                    ' limit.
                    stFormula(intRow, intCol).intParam2 = CType(stFormulaG1(intRow, bytLoopCnt).intTemp, UInt16)
                End If

                'Process Chemical Outputs 1-8
                If bolTestBits(16) Then         'Chem 1
                    ' Bits 16 to 23 map to chemical channels 1 to 8 in P2. Each chemical gets add
                    ' rate 0 and the whole step time converted by F_ConvertParamTime_ToSec10ths.
                    ' Several can be set in one step, each adding its own instruction.
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 1
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(17) Then         'Chem 2
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 2
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(18) Then         'Chem 3
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 3
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(19) Then         'Chem 4
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 4
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(20) Then         'Chem 5
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 5
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(21) Then         'Chem 6
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 6
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(22) Then         'Chem 7
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 7
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If
                If bolTestBits(23) Then         'Chem 8
                    If IncInst(intCol) = False Then Exit Do
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_CHEM
                    stFormula(intRow, intCol).intParam1 = 0
                    stFormula(intRow, intCol).intParam2 = 8
                    stFormula(intRow, intCol).intParam3 = F_ConvertParamTime_ToSec10ths(stFormulaG1(intRow, bytLoopCnt).intTime)
                End If

                'If All Int bookvalues = 0 then Must Be End Of Formula
                If (stFormulaG1(intRow, bytLoopCnt).bytOutput0 > 0 Or
                    stFormulaG1(intRow, bytLoopCnt).bytOutput1 > 0 Or
                    stFormulaG1(intRow, bytLoopCnt).bytOutput2 > 0 Or
                    stFormulaG1(intRow, bytLoopCnt).bytOutput3 > 0) And Not (bolTestBits(15)) Or stFormulaG1(intRow, bytLoopCnt).intTime > 0 Then
                    'Some Output Condition Is Not Original End Of Formula Run Time Step
                    If IncInst(intCol) = False Then Exit Do
                    ' The test above binds as ((any output byte > 0) And Not bit 15) Or time > 0,
                    ' since VB ranks And above Or. Any step with time above 0 becomes a timed step
                    ' even with bit 15 set. A step with bit 15 set and time 0 ends the formula
                    ' whatever other bits it has, and so does an all-zero step with time 0.
                    ' Instructions already added for this step stay ahead of the INST_EOF.
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_STEP_TIME
                    stFormula(intRow, intCol).intParam1 = CType(stFormulaG1(intRow, bytLoopCnt).intTime, UInt16)
                Else
                    'No Other Outputs So Must Be End Of Formula Step
                    If IncInst(intCol) = False Then Exit Do
                    ' Exit Do leaves only the step loop, so the header is still filled and the
                    ' next formula is converted.
                    stFormula(intRow, intCol).eInst = E_INSTRUCTIONS.INST_EOF
                    Exit Do
                End If
                ' After step 64 the loop ends even if no step ended the formula; such a formula
                ' gets no INST_EOF.
                bytLoopCnt = bytLoopCnt + 1
            Loop Until bytLoopCnt = conNUM_STEPS_G1 + 1
            stFormulaHD(intRow).strName = stFormulaHD_G1(intRow).strName
            stFormulaHD(intRow).MaxCleanWeight = stFormulaHD_G1(intRow).intTargetWt
            ' Only a formula whose first instruction is past INST_EOF gets the current time; an
            ' empty formula keeps the default DateTime.
            If stFormula(intRow, 1).eInst > E_INSTRUCTIONS.INST_EOF Then stFormulaHD(intRow).TimeStamp = Now()
            stFormulaHD(intRow).Notes = ""
            intRow = intRow + 1
        Loop Until intRow = conMaxFormulas + 1

        ' Headers are saved first and regardless of the formula save. Only the result of
        ' PutFormulasDB decides whether the transfer note is added.
        PutFormulaProcHDsDB(bytGroupID, stFormulaHD, EnumEditOptions.EO_Formulas)
        If PutFormulasDB(bytGroupID, stFormula, EnumEditOptions.EO_Formulas) Then
            ' strXferInfo collects notes across imports, so a comma and line break go in only when
            ' it already has text.
            If Len(strXferInfo) > 0 Then strXferInfo &= "," & vbCrLf
            strXferInfo &= "Imported OneTouch Formulas From USB."
        End If
    End Sub

    ' Function To Check Instruction Index before Incrrementing Pointer.
    Function IncInst(ByRef InstIdx As UInt16) As Boolean
        ' conMaxInst caps the index at 255, the top column of stFormula(128, 255), so it never runs
        ' past the array. Column 0 is never written because the index is raised before each use. On
        ' False the caller leaves the step loop, so the rest of that formula, including any
        ' INST_EOF, is not written.
        If InstIdx < conMaxInst Then
            InstIdx += 1
            Return True
        Else
            Return False
        End If
    End Function

End Module
