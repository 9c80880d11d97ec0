<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParam
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParam))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabCntrl_Param = New System.Windows.Forms.TabControl()
        Me.TabPage_FC_Param = New System.Windows.Forms.TabPage()
        Me.cb4W_Installed = New System.Windows.Forms.CheckBox()
        Me.lblVOC_CondenserThreshold = New System.Windows.Forms.Label()
        Me.cbTW_Installed = New System.Windows.Forms.CheckBox()
        Me.lblVOC_SteamDerivative = New System.Windows.Forms.Label()
        Me.cb3W_Installed = New System.Windows.Forms.CheckBox()
        Me.cbHW_Installed = New System.Windows.Forms.CheckBox()
        Me.lblVOC_SteamGain = New System.Windows.Forms.Label()
        Me.lblVOC_SteamIntegral = New System.Windows.Forms.Label()
        Me.lblVOC_BasketPurge = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cbWeightPrompt = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbHoldChemAccum = New System.Windows.Forms.CheckBox()
        Me.cbSteamSatisfyHoldTimer = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbReverseDrains = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbDrain2 = New System.Windows.Forms.CheckBox()
        Me.cbWasteDrain = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPageChem = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbChem1 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam1 = New System.Windows.Forms.CheckBox()
        Me.cbChem2 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam2 = New System.Windows.Forms.CheckBox()
        Me.cbChem3 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam3 = New System.Windows.Forms.CheckBox()
        Me.cbChem4 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam4 = New System.Windows.Forms.CheckBox()
        Me.cbChem5 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam5 = New System.Windows.Forms.CheckBox()
        Me.cbChem6 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam6 = New System.Windows.Forms.CheckBox()
        Me.cbChem7 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam7 = New System.Windows.Forms.CheckBox()
        Me.cbChem8 = New System.Windows.Forms.CheckBox()
        Me.cbChemDisalbleSteam8 = New System.Windows.Forms.CheckBox()
        Me.tbVOC_CondenserThreshold = New WELLANIX.MyTextBox()
        Me.tbVOC_SteamDerivative = New WELLANIX.MyTextBox()
        Me.tbVOC_SteamGain = New WELLANIX.MyTextBox()
        Me.tbVOC_SteamIntegral = New WELLANIX.MyTextBox()
        Me.tbVOC_BasketPurge = New WELLANIX.MyTextBox()
        Me.tbThirdWaterOverride = New WELLANIX.MyTextBox()
        Me.tbDB_Name = New WELLANIX.MyTextBox()
        Me.tbDB_Password = New WELLANIX.MyTextBox()
        Me.tbDB_User = New WELLANIX.MyTextBox()
        Me.tbDB_Host = New WELLANIX.MyTextBox()
        Me.tbIgnoreTrenchSwLvl = New WELLANIX.MyTextBox()
        Me.tbTrenchLvlOk = New WELLANIX.MyTextBox()
        Me.tbAutoLogOut = New WELLANIX.MyTextBox()
        Me.tbMaxFillLevel = New WELLANIX.MyTextBox()
        Me.tbDrainDuty = New WELLANIX.MyTextBox()
        Me.tbDrainPeriod = New WELLANIX.MyTextBox()
        Me.tbMaxOOB_Retries = New WELLANIX.MyTextBox()
        Me.tbMaxMaintSteams = New WELLANIX.MyTextBox()
        Me.tbMaxCleanWeight = New WELLANIX.MyTextBox()
        Me.tbLevelSamples = New WELLANIX.MyTextBox()
        Me.tbLevelSatisified = New WELLANIX.MyTextBox()
        Me.tbFillWD = New WELLANIX.MyTextBox()
        Me.tbSteamDerivative = New WELLANIX.MyTextBox()
        Me.tbSteamGain = New WELLANIX.MyTextBox()
        Me.tbSteamIntegral = New WELLANIX.MyTextBox()
        Me.tbLowLevelDB = New WELLANIX.MyTextBox()
        Me.tbUpperLvlDeadband = New WELLANIX.MyTextBox()
        Me.tbLowLvlMaint = New WELLANIX.MyTextBox()
        Me.tbSteamWD = New WELLANIX.MyTextBox()
        Me.tbChemWD = New WELLANIX.MyTextBox()
        Me.tbDrainWD = New WELLANIX.MyTextBox()
        Me.tbUnloadWD = New WELLANIX.MyTextBox()
        Me.tbMaxMaintFills = New WELLANIX.MyTextBox()
        Me.tbSteamMinWaterLvl = New WELLANIX.MyTextBox()
        Me.tbExtractMaxWaterLvl = New WELLANIX.MyTextBox()
        Me.tbChemMinWaterLvl = New WELLANIX.MyTextBox()
        Me.tbChemName1 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS1 = New WELLANIX.MyTextBox()
        Me.tbChemUnit1 = New WELLANIX.MyTextBox()
        Me.tbChemName2 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS2 = New WELLANIX.MyTextBox()
        Me.tbChemUnit2 = New WELLANIX.MyTextBox()
        Me.tbChemName3 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS3 = New WELLANIX.MyTextBox()
        Me.tbChemUnit3 = New WELLANIX.MyTextBox()
        Me.tbChemName4 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS4 = New WELLANIX.MyTextBox()
        Me.tbChemUnit4 = New WELLANIX.MyTextBox()
        Me.tbChemName5 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS5 = New WELLANIX.MyTextBox()
        Me.tbChemUnit5 = New WELLANIX.MyTextBox()
        Me.tbChemName6 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS6 = New WELLANIX.MyTextBox()
        Me.tbChemUnit6 = New WELLANIX.MyTextBox()
        Me.tbChemName7 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS7 = New WELLANIX.MyTextBox()
        Me.tbChemUnit7 = New WELLANIX.MyTextBox()
        Me.tbChemName8 = New WELLANIX.MyTextBox()
        Me.tbChemUnitsPerS8 = New WELLANIX.MyTextBox()
        Me.tbChemUnit8 = New WELLANIX.MyTextBox()
        Me.TabCntrl_Param.SuspendLayout()
        Me.TabPage_FC_Param.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPageChem.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(548, 484)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(94, 27)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(435, 484)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(85, 27)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Chemical Min Water Lvl."
        '
        'TabCntrl_Param
        '
        Me.TabCntrl_Param.Controls.Add(Me.TabPage_FC_Param)
        Me.TabCntrl_Param.Controls.Add(Me.TabPageChem)
        Me.TabCntrl_Param.Location = New System.Drawing.Point(12, 12)
        Me.TabCntrl_Param.Name = "TabCntrl_Param"
        Me.TabCntrl_Param.SelectedIndex = 0
        Me.TabCntrl_Param.Size = New System.Drawing.Size(1081, 455)
        Me.TabCntrl_Param.TabIndex = 0
        '
        'TabPage_FC_Param
        '
        Me.TabPage_FC_Param.Controls.Add(Me.cb4W_Installed)
        Me.TabPage_FC_Param.Controls.Add(Me.tbVOC_CondenserThreshold)
        Me.TabPage_FC_Param.Controls.Add(Me.lblVOC_CondenserThreshold)
        Me.TabPage_FC_Param.Controls.Add(Me.cbTW_Installed)
        Me.TabPage_FC_Param.Controls.Add(Me.tbVOC_SteamDerivative)
        Me.TabPage_FC_Param.Controls.Add(Me.lblVOC_SteamDerivative)
        Me.TabPage_FC_Param.Controls.Add(Me.cb3W_Installed)
        Me.TabPage_FC_Param.Controls.Add(Me.cbHW_Installed)
        Me.TabPage_FC_Param.Controls.Add(Me.tbVOC_SteamGain)
        Me.TabPage_FC_Param.Controls.Add(Me.lblVOC_SteamGain)
        Me.TabPage_FC_Param.Controls.Add(Me.tbVOC_SteamIntegral)
        Me.TabPage_FC_Param.Controls.Add(Me.lblVOC_SteamIntegral)
        Me.TabPage_FC_Param.Controls.Add(Me.tbVOC_BasketPurge)
        Me.TabPage_FC_Param.Controls.Add(Me.lblVOC_BasketPurge)
        Me.TabPage_FC_Param.Controls.Add(Me.tbThirdWaterOverride)
        Me.TabPage_FC_Param.Controls.Add(Me.Label40)
        Me.TabPage_FC_Param.Controls.Add(Me.GroupBox4)
        Me.TabPage_FC_Param.Controls.Add(Me.tbIgnoreTrenchSwLvl)
        Me.TabPage_FC_Param.Controls.Add(Me.Label35)
        Me.TabPage_FC_Param.Controls.Add(Me.tbTrenchLvlOk)
        Me.TabPage_FC_Param.Controls.Add(Me.Label34)
        Me.TabPage_FC_Param.Controls.Add(Me.tbAutoLogOut)
        Me.TabPage_FC_Param.Controls.Add(Me.Label33)
        Me.TabPage_FC_Param.Controls.Add(Me.cbWeightPrompt)
        Me.TabPage_FC_Param.Controls.Add(Me.tbMaxFillLevel)
        Me.TabPage_FC_Param.Controls.Add(Me.Label12)
        Me.TabPage_FC_Param.Controls.Add(Me.cbHoldChemAccum)
        Me.TabPage_FC_Param.Controls.Add(Me.cbSteamSatisfyHoldTimer)
        Me.TabPage_FC_Param.Controls.Add(Me.Label27)
        Me.TabPage_FC_Param.Controls.Add(Me.cbReverseDrains)
        Me.TabPage_FC_Param.Controls.Add(Me.tbDrainDuty)
        Me.TabPage_FC_Param.Controls.Add(Me.Label26)
        Me.TabPage_FC_Param.Controls.Add(Me.tbDrainPeriod)
        Me.TabPage_FC_Param.Controls.Add(Me.Label25)
        Me.TabPage_FC_Param.Controls.Add(Me.tbMaxOOB_Retries)
        Me.TabPage_FC_Param.Controls.Add(Me.Label24)
        Me.TabPage_FC_Param.Controls.Add(Me.tbMaxMaintSteams)
        Me.TabPage_FC_Param.Controls.Add(Me.Label23)
        Me.TabPage_FC_Param.Controls.Add(Me.tbMaxCleanWeight)
        Me.TabPage_FC_Param.Controls.Add(Me.Label22)
        Me.TabPage_FC_Param.Controls.Add(Me.tbLevelSamples)
        Me.TabPage_FC_Param.Controls.Add(Me.Label21)
        Me.TabPage_FC_Param.Controls.Add(Me.tbLevelSatisified)
        Me.TabPage_FC_Param.Controls.Add(Me.Label20)
        Me.TabPage_FC_Param.Controls.Add(Me.tbFillWD)
        Me.TabPage_FC_Param.Controls.Add(Me.Label16)
        Me.TabPage_FC_Param.Controls.Add(Me.cbDrain2)
        Me.TabPage_FC_Param.Controls.Add(Me.cbWasteDrain)
        Me.TabPage_FC_Param.Controls.Add(Me.tbSteamDerivative)
        Me.TabPage_FC_Param.Controls.Add(Me.Label15)
        Me.TabPage_FC_Param.Controls.Add(Me.tbSteamGain)
        Me.TabPage_FC_Param.Controls.Add(Me.Label14)
        Me.TabPage_FC_Param.Controls.Add(Me.tbSteamIntegral)
        Me.TabPage_FC_Param.Controls.Add(Me.Label13)
        Me.TabPage_FC_Param.Controls.Add(Me.tbLowLevelDB)
        Me.TabPage_FC_Param.Controls.Add(Me.Label11)
        Me.TabPage_FC_Param.Controls.Add(Me.tbUpperLvlDeadband)
        Me.TabPage_FC_Param.Controls.Add(Me.Label10)
        Me.TabPage_FC_Param.Controls.Add(Me.tbLowLvlMaint)
        Me.TabPage_FC_Param.Controls.Add(Me.Label9)
        Me.TabPage_FC_Param.Controls.Add(Me.tbSteamWD)
        Me.TabPage_FC_Param.Controls.Add(Me.Label8)
        Me.TabPage_FC_Param.Controls.Add(Me.tbChemWD)
        Me.TabPage_FC_Param.Controls.Add(Me.Label7)
        Me.TabPage_FC_Param.Controls.Add(Me.tbDrainWD)
        Me.TabPage_FC_Param.Controls.Add(Me.Label6)
        Me.TabPage_FC_Param.Controls.Add(Me.tbUnloadWD)
        Me.TabPage_FC_Param.Controls.Add(Me.Label5)
        Me.TabPage_FC_Param.Controls.Add(Me.tbMaxMaintFills)
        Me.TabPage_FC_Param.Controls.Add(Me.Label4)
        Me.TabPage_FC_Param.Controls.Add(Me.tbSteamMinWaterLvl)
        Me.TabPage_FC_Param.Controls.Add(Me.Label3)
        Me.TabPage_FC_Param.Controls.Add(Me.tbExtractMaxWaterLvl)
        Me.TabPage_FC_Param.Controls.Add(Me.Label2)
        Me.TabPage_FC_Param.Controls.Add(Me.tbChemMinWaterLvl)
        Me.TabPage_FC_Param.Controls.Add(Me.Label1)
        Me.TabPage_FC_Param.Location = New System.Drawing.Point(4, 23)
        Me.TabPage_FC_Param.Name = "TabPage_FC_Param"
        Me.TabPage_FC_Param.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_FC_Param.Size = New System.Drawing.Size(1073, 428)
        Me.TabPage_FC_Param.TabIndex = 0
        Me.TabPage_FC_Param.Text = "Formula Control Parameters"
        Me.TabPage_FC_Param.UseVisualStyleBackColor = True
        '
        'cb4W_Installed
        '
        Me.cb4W_Installed.AutoSize = True
        Me.cb4W_Installed.Location = New System.Drawing.Point(261, 85)
        Me.cb4W_Installed.Name = "cb4W_Installed"
        Me.cb4W_Installed.Size = New System.Drawing.Size(128, 18)
        Me.cb4W_Installed.TabIndex = 14
        Me.cb4W_Installed.Text = "4th Water Installed"
        Me.cb4W_Installed.UseVisualStyleBackColor = True
        '
        'lblVOC_CondenserThreshold
        '
        Me.lblVOC_CondenserThreshold.AutoSize = True
        Me.lblVOC_CondenserThreshold.Location = New System.Drawing.Point(851, 90)
        Me.lblVOC_CondenserThreshold.Name = "lblVOC_CondenserThreshold"
        Me.lblVOC_CondenserThreshold.Size = New System.Drawing.Size(129, 14)
        Me.lblVOC_CondenserThreshold.TabIndex = 85
        Me.lblVOC_CondenserThreshold.Text = "Condenser Threshold"
        '
        'cbTW_Installed
        '
        Me.cbTW_Installed.AutoSize = True
        Me.cbTW_Installed.Location = New System.Drawing.Point(261, 9)
        Me.cbTW_Installed.Name = "cbTW_Installed"
        Me.cbTW_Installed.Size = New System.Drawing.Size(168, 18)
        Me.cbTW_Installed.TabIndex = 11
        Me.cbTW_Installed.Text = "Tempered Water Installed"
        Me.cbTW_Installed.UseVisualStyleBackColor = True
        '
        'lblVOC_SteamDerivative
        '
        Me.lblVOC_SteamDerivative.AutoSize = True
        Me.lblVOC_SteamDerivative.Location = New System.Drawing.Point(15, 217)
        Me.lblVOC_SteamDerivative.Name = "lblVOC_SteamDerivative"
        Me.lblVOC_SteamDerivative.Size = New System.Drawing.Size(126, 14)
        Me.lblVOC_SteamDerivative.TabIndex = 8
        Me.lblVOC_SteamDerivative.Text = "VOC Steam Derivative"
        '
        'cb3W_Installed
        '
        Me.cb3W_Installed.AutoSize = True
        Me.cb3W_Installed.Location = New System.Drawing.Point(261, 61)
        Me.cb3W_Installed.Name = "cb3W_Installed"
        Me.cb3W_Installed.Size = New System.Drawing.Size(129, 18)
        Me.cb3W_Installed.TabIndex = 13
        Me.cb3W_Installed.Text = "3rd Water Installed"
        Me.cb3W_Installed.UseVisualStyleBackColor = True
        '
        'cbHW_Installed
        '
        Me.cbHW_Installed.AutoSize = True
        Me.cbHW_Installed.Location = New System.Drawing.Point(261, 35)
        Me.cbHW_Installed.Name = "cbHW_Installed"
        Me.cbHW_Installed.Size = New System.Drawing.Size(129, 18)
        Me.cbHW_Installed.TabIndex = 12
        Me.cbHW_Installed.Text = "Hot Water Installed"
        Me.cbHW_Installed.UseVisualStyleBackColor = True
        '
        'lblVOC_SteamGain
        '
        Me.lblVOC_SteamGain.AutoSize = True
        Me.lblVOC_SteamGain.Location = New System.Drawing.Point(45, 165)
        Me.lblVOC_SteamGain.Name = "lblVOC_SteamGain"
        Me.lblVOC_SteamGain.Size = New System.Drawing.Size(96, 14)
        Me.lblVOC_SteamGain.TabIndex = 6
        Me.lblVOC_SteamGain.Text = "VOC Steam Gain"
        '
        'lblVOC_SteamIntegral
        '
        Me.lblVOC_SteamIntegral.AutoSize = True
        Me.lblVOC_SteamIntegral.Location = New System.Drawing.Point(27, 191)
        Me.lblVOC_SteamIntegral.Name = "lblVOC_SteamIntegral"
        Me.lblVOC_SteamIntegral.Size = New System.Drawing.Size(114, 14)
        Me.lblVOC_SteamIntegral.TabIndex = 7
        Me.lblVOC_SteamIntegral.Text = "VOC Steam Integral"
        '
        'lblVOC_BasketPurge
        '
        Me.lblVOC_BasketPurge.AutoSize = True
        Me.lblVOC_BasketPurge.Location = New System.Drawing.Point(899, 64)
        Me.lblVOC_BasketPurge.Name = "lblVOC_BasketPurge"
        Me.lblVOC_BasketPurge.Size = New System.Drawing.Size(81, 14)
        Me.lblVOC_BasketPurge.TabIndex = 77
        Me.lblVOC_BasketPurge.Text = "Basket Purge"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(252, 110)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(111, 14)
        Me.Label40.TabIndex = 75
        Me.Label40.Text = "3rd Water Override"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.Controls.Add(Me.tbDB_Name)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.tbDB_Password)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.tbDB_User)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.tbDB_Host)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Location = New System.Drawing.Point(685, 107)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(231, 128)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Database"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(23, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(38, 14)
        Me.Label39.TabIndex = 78
        Me.Label39.Text = "Name"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(23, 74)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 14)
        Me.Label38.TabIndex = 76
        Me.Label38.Text = "Password"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(23, 48)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 14)
        Me.Label37.TabIndex = 74
        Me.Label37.Text = "User"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(23, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 14)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "Host"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(851, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(129, 14)
        Me.Label35.TabIndex = 70
        Me.Label35.Text = "Ignore Trench Sw. Lvl."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(851, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(96, 14)
        Me.Label34.TabIndex = 68
        Me.Label34.Text = "Trench Level OK"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(682, 61)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(79, 14)
        Me.Label33.TabIndex = 66
        Me.Label33.Text = "Auto Log Out"
        '
        'cbWeightPrompt
        '
        Me.cbWeightPrompt.AutoSize = True
        Me.cbWeightPrompt.Location = New System.Drawing.Point(685, 83)
        Me.cbWeightPrompt.Name = "cbWeightPrompt"
        Me.cbWeightPrompt.Size = New System.Drawing.Size(108, 18)
        Me.cbWeightPrompt.TabIndex = 37
        Me.cbWeightPrompt.Text = "Weight Prompt"
        Me.cbWeightPrompt.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(445, 218)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 14)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "Max Fill Level"
        '
        'cbHoldChemAccum
        '
        Me.cbHoldChemAccum.AutoSize = True
        Me.cbHoldChemAccum.Location = New System.Drawing.Point(444, 316)
        Me.cbHoldChemAccum.Name = "cbHoldChemAccum"
        Me.cbHoldChemAccum.Size = New System.Drawing.Size(182, 18)
        Me.cbHoldChemAccum.TabIndex = 33
        Me.cbHoldChemAccum.Text = "Hold Chemical Accumulation"
        Me.cbHoldChemAccum.UseVisualStyleBackColor = True
        '
        'cbSteamSatisfyHoldTimer
        '
        Me.cbSteamSatisfyHoldTimer.AutoSize = True
        Me.cbSteamSatisfyHoldTimer.Location = New System.Drawing.Point(444, 292)
        Me.cbSteamSatisfyHoldTimer.Name = "cbSteamSatisfyHoldTimer"
        Me.cbSteamSatisfyHoldTimer.Size = New System.Drawing.Size(164, 18)
        Me.cbSteamSatisfyHoldTimer.TabIndex = 32
        Me.cbSteamSatisfyHoldTimer.Text = "Steam Satisfy Hold Timer"
        Me.cbSteamSatisfyHoldTimer.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(549, 261)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 42)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Always Plumb Pheumatics for Bearing Oiler to Waste Drain"
        '
        'cbReverseDrains
        '
        Me.cbReverseDrains.AutoSize = True
        Me.cbReverseDrains.Location = New System.Drawing.Point(444, 267)
        Me.cbReverseDrains.Name = "cbReverseDrains"
        Me.cbReverseDrains.Size = New System.Drawing.Size(110, 18)
        Me.cbReverseDrains.TabIndex = 31
        Me.cbReverseDrains.Text = "Reverse Drains"
        Me.cbReverseDrains.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(682, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 14)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "Drain Duty"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(682, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(74, 14)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "Drain Period"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(445, 244)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 14)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "Max OOB Retries"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(445, 113)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 14)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Max Maint. Steams"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(445, 191)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 14)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Max Clean Weight"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(445, 165)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 14)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "Level Samples"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(445, 139)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 14)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Level Satisfied"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(284, 214)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 14)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Fill Watchdog"
        '
        'cbDrain2
        '
        Me.cbDrain2.AutoSize = True
        Me.cbDrain2.Location = New System.Drawing.Point(18, 268)
        Me.cbDrain2.Name = "cbDrain2"
        Me.cbDrain2.Size = New System.Drawing.Size(63, 18)
        Me.cbDrain2.TabIndex = 10
        Me.cbDrain2.Text = "Drain 2"
        Me.cbDrain2.UseVisualStyleBackColor = True
        '
        'cbWasteDrain
        '
        Me.cbWasteDrain.AutoSize = True
        Me.cbWasteDrain.Location = New System.Drawing.Point(18, 244)
        Me.cbWasteDrain.Name = "cbWasteDrain"
        Me.cbWasteDrain.Size = New System.Drawing.Size(91, 18)
        Me.cbWasteDrain.TabIndex = 9
        Me.cbWasteDrain.Text = "Waste Drain"
        Me.cbWasteDrain.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 139)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(130, 14)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Steam Derivative Time"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 87)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 14)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Steam Gain"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 14)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Steam Integral Time"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(242, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(121, 14)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Low Level Deadband"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(233, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(130, 14)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Upper Level Deadband"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(263, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 14)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Low Level Maint."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(264, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 14)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Steam Watchdog"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(445, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 14)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Chemical Watchdog"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(445, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 14)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Drain Watchdog"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(445, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 14)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Unload Watchdog"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(445, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 14)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Max Maint. Fills"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Steam Min Water Level"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Extract Max Water Lvl."
        '
        'TabPageChem
        '
        Me.TabPageChem.Controls.Add(Me.Label32)
        Me.TabPageChem.Controls.Add(Me.Label31)
        Me.TabPageChem.Controls.Add(Me.Label30)
        Me.TabPageChem.Controls.Add(Me.Label29)
        Me.TabPageChem.Controls.Add(Me.Label28)
        Me.TabPageChem.Controls.Add(Me.cbChem1)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam1)
        Me.TabPageChem.Controls.Add(Me.cbChem2)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam2)
        Me.TabPageChem.Controls.Add(Me.cbChem3)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam3)
        Me.TabPageChem.Controls.Add(Me.cbChem4)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam4)
        Me.TabPageChem.Controls.Add(Me.cbChem5)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam5)
        Me.TabPageChem.Controls.Add(Me.cbChem6)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam6)
        Me.TabPageChem.Controls.Add(Me.cbChem7)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam7)
        Me.TabPageChem.Controls.Add(Me.cbChem8)
        Me.TabPageChem.Controls.Add(Me.cbChemDisalbleSteam8)
        Me.TabPageChem.Controls.Add(Me.tbChemName1)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS1)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit1)
        Me.TabPageChem.Controls.Add(Me.tbChemName2)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS2)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit2)
        Me.TabPageChem.Controls.Add(Me.tbChemName3)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS3)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit3)
        Me.TabPageChem.Controls.Add(Me.tbChemName4)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS4)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit4)
        Me.TabPageChem.Controls.Add(Me.tbChemName5)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS5)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit5)
        Me.TabPageChem.Controls.Add(Me.tbChemName6)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS6)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit6)
        Me.TabPageChem.Controls.Add(Me.tbChemName7)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS7)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit7)
        Me.TabPageChem.Controls.Add(Me.tbChemName8)
        Me.TabPageChem.Controls.Add(Me.tbChemUnitsPerS8)
        Me.TabPageChem.Controls.Add(Me.tbChemUnit8)
        Me.TabPageChem.Location = New System.Drawing.Point(4, 23)
        Me.TabPageChem.Name = "TabPageChem"
        Me.TabPageChem.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageChem.Size = New System.Drawing.Size(1073, 428)
        Me.TabPageChem.TabIndex = 1
        Me.TabPageChem.Text = "Chemical Parameters"
        Me.TabPageChem.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(464, 15)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(85, 14)
        Me.Label32.TabIndex = 46
        Me.Label32.Text = "Disable Steam"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(373, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(28, 14)
        Me.Label31.TabIndex = 43
        Me.Label31.Text = "Unit"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(278, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(45, 14)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "Units/s"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(83, 15)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 14)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "Name"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 14)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "Enable"
        '
        'cbChem1
        '
        Me.cbChem1.AutoSize = True
        Me.cbChem1.Location = New System.Drawing.Point(28, 32)
        Me.cbChem1.Name = "cbChem1"
        Me.cbChem1.Size = New System.Drawing.Size(32, 18)
        Me.cbChem1.TabIndex = 0
        Me.cbChem1.Text = "1"
        Me.cbChem1.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam1
        '
        Me.cbChemDisalbleSteam1.AutoSize = True
        Me.cbChemDisalbleSteam1.Location = New System.Drawing.Point(470, 32)
        Me.cbChemDisalbleSteam1.Name = "cbChemDisalbleSteam1"
        Me.cbChemDisalbleSteam1.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam1.TabIndex = 4
        Me.cbChemDisalbleSteam1.UseVisualStyleBackColor = True
        '
        'cbChem2
        '
        Me.cbChem2.AutoSize = True
        Me.cbChem2.Location = New System.Drawing.Point(28, 62)
        Me.cbChem2.Name = "cbChem2"
        Me.cbChem2.Size = New System.Drawing.Size(32, 18)
        Me.cbChem2.TabIndex = 5
        Me.cbChem2.Text = "2"
        Me.cbChem2.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam2
        '
        Me.cbChemDisalbleSteam2.AutoSize = True
        Me.cbChemDisalbleSteam2.Location = New System.Drawing.Point(470, 62)
        Me.cbChemDisalbleSteam2.Name = "cbChemDisalbleSteam2"
        Me.cbChemDisalbleSteam2.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam2.TabIndex = 9
        Me.cbChemDisalbleSteam2.UseVisualStyleBackColor = True
        '
        'cbChem3
        '
        Me.cbChem3.AutoSize = True
        Me.cbChem3.Location = New System.Drawing.Point(28, 92)
        Me.cbChem3.Name = "cbChem3"
        Me.cbChem3.Size = New System.Drawing.Size(32, 18)
        Me.cbChem3.TabIndex = 10
        Me.cbChem3.Text = "3"
        Me.cbChem3.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam3
        '
        Me.cbChemDisalbleSteam3.AutoSize = True
        Me.cbChemDisalbleSteam3.Location = New System.Drawing.Point(470, 92)
        Me.cbChemDisalbleSteam3.Name = "cbChemDisalbleSteam3"
        Me.cbChemDisalbleSteam3.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam3.TabIndex = 14
        Me.cbChemDisalbleSteam3.UseVisualStyleBackColor = True
        '
        'cbChem4
        '
        Me.cbChem4.AutoSize = True
        Me.cbChem4.Location = New System.Drawing.Point(28, 122)
        Me.cbChem4.Name = "cbChem4"
        Me.cbChem4.Size = New System.Drawing.Size(32, 18)
        Me.cbChem4.TabIndex = 15
        Me.cbChem4.Text = "4"
        Me.cbChem4.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam4
        '
        Me.cbChemDisalbleSteam4.AutoSize = True
        Me.cbChemDisalbleSteam4.Location = New System.Drawing.Point(470, 122)
        Me.cbChemDisalbleSteam4.Name = "cbChemDisalbleSteam4"
        Me.cbChemDisalbleSteam4.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam4.TabIndex = 19
        Me.cbChemDisalbleSteam4.UseVisualStyleBackColor = True
        '
        'cbChem5
        '
        Me.cbChem5.AutoSize = True
        Me.cbChem5.Location = New System.Drawing.Point(28, 152)
        Me.cbChem5.Name = "cbChem5"
        Me.cbChem5.Size = New System.Drawing.Size(32, 18)
        Me.cbChem5.TabIndex = 20
        Me.cbChem5.Text = "5"
        Me.cbChem5.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam5
        '
        Me.cbChemDisalbleSteam5.AutoSize = True
        Me.cbChemDisalbleSteam5.Location = New System.Drawing.Point(470, 152)
        Me.cbChemDisalbleSteam5.Name = "cbChemDisalbleSteam5"
        Me.cbChemDisalbleSteam5.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam5.TabIndex = 24
        Me.cbChemDisalbleSteam5.UseVisualStyleBackColor = True
        '
        'cbChem6
        '
        Me.cbChem6.AutoSize = True
        Me.cbChem6.Location = New System.Drawing.Point(28, 182)
        Me.cbChem6.Name = "cbChem6"
        Me.cbChem6.Size = New System.Drawing.Size(32, 18)
        Me.cbChem6.TabIndex = 25
        Me.cbChem6.Text = "6"
        Me.cbChem6.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam6
        '
        Me.cbChemDisalbleSteam6.AutoSize = True
        Me.cbChemDisalbleSteam6.Location = New System.Drawing.Point(470, 182)
        Me.cbChemDisalbleSteam6.Name = "cbChemDisalbleSteam6"
        Me.cbChemDisalbleSteam6.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam6.TabIndex = 29
        Me.cbChemDisalbleSteam6.UseVisualStyleBackColor = True
        '
        'cbChem7
        '
        Me.cbChem7.AutoSize = True
        Me.cbChem7.Location = New System.Drawing.Point(28, 212)
        Me.cbChem7.Name = "cbChem7"
        Me.cbChem7.Size = New System.Drawing.Size(32, 18)
        Me.cbChem7.TabIndex = 30
        Me.cbChem7.Text = "7"
        Me.cbChem7.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam7
        '
        Me.cbChemDisalbleSteam7.AutoSize = True
        Me.cbChemDisalbleSteam7.Location = New System.Drawing.Point(470, 212)
        Me.cbChemDisalbleSteam7.Name = "cbChemDisalbleSteam7"
        Me.cbChemDisalbleSteam7.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam7.TabIndex = 35
        Me.cbChemDisalbleSteam7.UseVisualStyleBackColor = True
        '
        'cbChem8
        '
        Me.cbChem8.AutoSize = True
        Me.cbChem8.Location = New System.Drawing.Point(28, 242)
        Me.cbChem8.Name = "cbChem8"
        Me.cbChem8.Size = New System.Drawing.Size(32, 18)
        Me.cbChem8.TabIndex = 36
        Me.cbChem8.Text = "8"
        Me.cbChem8.UseVisualStyleBackColor = True
        '
        'cbChemDisalbleSteam8
        '
        Me.cbChemDisalbleSteam8.AutoSize = True
        Me.cbChemDisalbleSteam8.Location = New System.Drawing.Point(470, 242)
        Me.cbChemDisalbleSteam8.Name = "cbChemDisalbleSteam8"
        Me.cbChemDisalbleSteam8.Size = New System.Drawing.Size(15, 14)
        Me.cbChemDisalbleSteam8.TabIndex = 40
        Me.cbChemDisalbleSteam8.UseVisualStyleBackColor = True
        '
        'tbVOC_CondenserThreshold
        '
        Me.tbVOC_CondenserThreshold.Location = New System.Drawing.Point(986, 87)
        Me.tbVOC_CondenserThreshold.Name = "tbVOC_CondenserThreshold"
        Me.tbVOC_CondenserThreshold.Size = New System.Drawing.Size(70, 20)
        Me.tbVOC_CondenserThreshold.TabIndex = 41
        '
        'tbVOC_SteamDerivative
        '
        Me.tbVOC_SteamDerivative.Location = New System.Drawing.Point(156, 214)
        Me.tbVOC_SteamDerivative.Name = "tbVOC_SteamDerivative"
        Me.tbVOC_SteamDerivative.Size = New System.Drawing.Size(70, 20)
        Me.tbVOC_SteamDerivative.TabIndex = 8
        '
        'tbVOC_SteamGain
        '
        Me.tbVOC_SteamGain.Location = New System.Drawing.Point(156, 162)
        Me.tbVOC_SteamGain.Name = "tbVOC_SteamGain"
        Me.tbVOC_SteamGain.Size = New System.Drawing.Size(70, 20)
        Me.tbVOC_SteamGain.TabIndex = 6
        '
        'tbVOC_SteamIntegral
        '
        Me.tbVOC_SteamIntegral.Location = New System.Drawing.Point(156, 188)
        Me.tbVOC_SteamIntegral.Name = "tbVOC_SteamIntegral"
        Me.tbVOC_SteamIntegral.Size = New System.Drawing.Size(70, 20)
        Me.tbVOC_SteamIntegral.TabIndex = 7
        '
        'tbVOC_BasketPurge
        '
        Me.tbVOC_BasketPurge.Location = New System.Drawing.Point(986, 61)
        Me.tbVOC_BasketPurge.Name = "tbVOC_BasketPurge"
        Me.tbVOC_BasketPurge.Size = New System.Drawing.Size(70, 20)
        Me.tbVOC_BasketPurge.TabIndex = 40
        '
        'tbThirdWaterOverride
        '
        Me.tbThirdWaterOverride.Location = New System.Drawing.Point(369, 107)
        Me.tbThirdWaterOverride.Name = "tbThirdWaterOverride"
        Me.tbThirdWaterOverride.Size = New System.Drawing.Size(70, 20)
        Me.tbThirdWaterOverride.TabIndex = 15
        '
        'tbDB_Name
        '
        Me.tbDB_Name.Location = New System.Drawing.Point(86, 97)
        Me.tbDB_Name.Name = "tbDB_Name"
        Me.tbDB_Name.Size = New System.Drawing.Size(134, 20)
        Me.tbDB_Name.TabIndex = 3
        '
        'tbDB_Password
        '
        Me.tbDB_Password.Location = New System.Drawing.Point(86, 71)
        Me.tbDB_Password.Name = "tbDB_Password"
        Me.tbDB_Password.Size = New System.Drawing.Size(134, 20)
        Me.tbDB_Password.TabIndex = 2
        Me.tbDB_Password.UseSystemPasswordChar = True
        '
        'tbDB_User
        '
        Me.tbDB_User.Location = New System.Drawing.Point(86, 45)
        Me.tbDB_User.Name = "tbDB_User"
        Me.tbDB_User.Size = New System.Drawing.Size(134, 20)
        Me.tbDB_User.TabIndex = 1
        '
        'tbDB_Host
        '
        Me.tbDB_Host.Location = New System.Drawing.Point(86, 19)
        Me.tbDB_Host.Name = "tbDB_Host"
        Me.tbDB_Host.Size = New System.Drawing.Size(134, 20)
        Me.tbDB_Host.TabIndex = 0
        '
        'tbIgnoreTrenchSwLvl
        '
        Me.tbIgnoreTrenchSwLvl.Location = New System.Drawing.Point(986, 32)
        Me.tbIgnoreTrenchSwLvl.Name = "tbIgnoreTrenchSwLvl"
        Me.tbIgnoreTrenchSwLvl.Size = New System.Drawing.Size(70, 20)
        Me.tbIgnoreTrenchSwLvl.TabIndex = 39
        '
        'tbTrenchLvlOk
        '
        Me.tbTrenchLvlOk.Location = New System.Drawing.Point(986, 6)
        Me.tbTrenchLvlOk.Name = "tbTrenchLvlOk"
        Me.tbTrenchLvlOk.Size = New System.Drawing.Size(70, 20)
        Me.tbTrenchLvlOk.TabIndex = 38
        '
        'tbAutoLogOut
        '
        Me.tbAutoLogOut.Location = New System.Drawing.Point(762, 58)
        Me.tbAutoLogOut.Name = "tbAutoLogOut"
        Me.tbAutoLogOut.Size = New System.Drawing.Size(70, 20)
        Me.tbAutoLogOut.TabIndex = 36
        '
        'tbMaxFillLevel
        '
        Me.tbMaxFillLevel.Location = New System.Drawing.Point(566, 215)
        Me.tbMaxFillLevel.Name = "tbMaxFillLevel"
        Me.tbMaxFillLevel.Size = New System.Drawing.Size(70, 20)
        Me.tbMaxFillLevel.TabIndex = 29
        '
        'tbDrainDuty
        '
        Me.tbDrainDuty.Location = New System.Drawing.Point(762, 32)
        Me.tbDrainDuty.Name = "tbDrainDuty"
        Me.tbDrainDuty.Size = New System.Drawing.Size(70, 20)
        Me.tbDrainDuty.TabIndex = 35
        '
        'tbDrainPeriod
        '
        Me.tbDrainPeriod.Location = New System.Drawing.Point(762, 6)
        Me.tbDrainPeriod.Name = "tbDrainPeriod"
        Me.tbDrainPeriod.Size = New System.Drawing.Size(70, 20)
        Me.tbDrainPeriod.TabIndex = 34
        '
        'tbMaxOOB_Retries
        '
        Me.tbMaxOOB_Retries.Location = New System.Drawing.Point(566, 241)
        Me.tbMaxOOB_Retries.Name = "tbMaxOOB_Retries"
        Me.tbMaxOOB_Retries.Size = New System.Drawing.Size(70, 20)
        Me.tbMaxOOB_Retries.TabIndex = 30
        '
        'tbMaxMaintSteams
        '
        Me.tbMaxMaintSteams.Location = New System.Drawing.Point(566, 110)
        Me.tbMaxMaintSteams.Name = "tbMaxMaintSteams"
        Me.tbMaxMaintSteams.Size = New System.Drawing.Size(70, 20)
        Me.tbMaxMaintSteams.TabIndex = 25
        '
        'tbMaxCleanWeight
        '
        Me.tbMaxCleanWeight.Location = New System.Drawing.Point(566, 188)
        Me.tbMaxCleanWeight.Name = "tbMaxCleanWeight"
        Me.tbMaxCleanWeight.Size = New System.Drawing.Size(70, 20)
        Me.tbMaxCleanWeight.TabIndex = 28
        '
        'tbLevelSamples
        '
        Me.tbLevelSamples.Location = New System.Drawing.Point(566, 162)
        Me.tbLevelSamples.Name = "tbLevelSamples"
        Me.tbLevelSamples.Size = New System.Drawing.Size(70, 20)
        Me.tbLevelSamples.TabIndex = 27
        '
        'tbLevelSatisified
        '
        Me.tbLevelSatisified.Location = New System.Drawing.Point(566, 136)
        Me.tbLevelSatisified.Name = "tbLevelSatisified"
        Me.tbLevelSatisified.Size = New System.Drawing.Size(70, 20)
        Me.tbLevelSatisified.TabIndex = 26
        '
        'tbFillWD
        '
        Me.tbFillWD.Location = New System.Drawing.Point(369, 211)
        Me.tbFillWD.Name = "tbFillWD"
        Me.tbFillWD.Size = New System.Drawing.Size(70, 20)
        Me.tbFillWD.TabIndex = 19
        '
        'tbSteamDerivative
        '
        Me.tbSteamDerivative.Location = New System.Drawing.Point(156, 136)
        Me.tbSteamDerivative.Name = "tbSteamDerivative"
        Me.tbSteamDerivative.Size = New System.Drawing.Size(70, 20)
        Me.tbSteamDerivative.TabIndex = 5
        '
        'tbSteamGain
        '
        Me.tbSteamGain.Location = New System.Drawing.Point(156, 84)
        Me.tbSteamGain.Name = "tbSteamGain"
        Me.tbSteamGain.Size = New System.Drawing.Size(70, 20)
        Me.tbSteamGain.TabIndex = 3
        '
        'tbSteamIntegral
        '
        Me.tbSteamIntegral.Location = New System.Drawing.Point(156, 110)
        Me.tbSteamIntegral.Name = "tbSteamIntegral"
        Me.tbSteamIntegral.Size = New System.Drawing.Size(70, 20)
        Me.tbSteamIntegral.TabIndex = 4
        '
        'tbLowLevelDB
        '
        Me.tbLowLevelDB.Location = New System.Drawing.Point(369, 133)
        Me.tbLowLevelDB.Name = "tbLowLevelDB"
        Me.tbLowLevelDB.Size = New System.Drawing.Size(70, 20)
        Me.tbLowLevelDB.TabIndex = 16
        '
        'tbUpperLvlDeadband
        '
        Me.tbUpperLvlDeadband.Location = New System.Drawing.Point(369, 159)
        Me.tbUpperLvlDeadband.Name = "tbUpperLvlDeadband"
        Me.tbUpperLvlDeadband.Size = New System.Drawing.Size(70, 20)
        Me.tbUpperLvlDeadband.TabIndex = 17
        '
        'tbLowLvlMaint
        '
        Me.tbLowLvlMaint.Location = New System.Drawing.Point(369, 185)
        Me.tbLowLvlMaint.Name = "tbLowLvlMaint"
        Me.tbLowLvlMaint.Size = New System.Drawing.Size(70, 20)
        Me.tbLowLvlMaint.TabIndex = 18
        '
        'tbSteamWD
        '
        Me.tbSteamWD.Location = New System.Drawing.Point(369, 237)
        Me.tbSteamWD.Name = "tbSteamWD"
        Me.tbSteamWD.Size = New System.Drawing.Size(70, 20)
        Me.tbSteamWD.TabIndex = 20
        '
        'tbChemWD
        '
        Me.tbChemWD.Location = New System.Drawing.Point(566, 6)
        Me.tbChemWD.Name = "tbChemWD"
        Me.tbChemWD.Size = New System.Drawing.Size(70, 20)
        Me.tbChemWD.TabIndex = 21
        '
        'tbDrainWD
        '
        Me.tbDrainWD.Location = New System.Drawing.Point(566, 32)
        Me.tbDrainWD.Name = "tbDrainWD"
        Me.tbDrainWD.Size = New System.Drawing.Size(70, 20)
        Me.tbDrainWD.TabIndex = 22
        '
        'tbUnloadWD
        '
        Me.tbUnloadWD.Location = New System.Drawing.Point(566, 58)
        Me.tbUnloadWD.Name = "tbUnloadWD"
        Me.tbUnloadWD.Size = New System.Drawing.Size(70, 20)
        Me.tbUnloadWD.TabIndex = 23
        '
        'tbMaxMaintFills
        '
        Me.tbMaxMaintFills.Location = New System.Drawing.Point(566, 84)
        Me.tbMaxMaintFills.Name = "tbMaxMaintFills"
        Me.tbMaxMaintFills.Size = New System.Drawing.Size(70, 20)
        Me.tbMaxMaintFills.TabIndex = 24
        '
        'tbSteamMinWaterLvl
        '
        Me.tbSteamMinWaterLvl.Location = New System.Drawing.Point(156, 58)
        Me.tbSteamMinWaterLvl.Name = "tbSteamMinWaterLvl"
        Me.tbSteamMinWaterLvl.Size = New System.Drawing.Size(70, 20)
        Me.tbSteamMinWaterLvl.TabIndex = 2
        '
        'tbExtractMaxWaterLvl
        '
        Me.tbExtractMaxWaterLvl.Location = New System.Drawing.Point(156, 32)
        Me.tbExtractMaxWaterLvl.Name = "tbExtractMaxWaterLvl"
        Me.tbExtractMaxWaterLvl.Size = New System.Drawing.Size(70, 20)
        Me.tbExtractMaxWaterLvl.TabIndex = 1
        '
        'tbChemMinWaterLvl
        '
        Me.tbChemMinWaterLvl.Location = New System.Drawing.Point(156, 6)
        Me.tbChemMinWaterLvl.Name = "tbChemMinWaterLvl"
        Me.tbChemMinWaterLvl.Size = New System.Drawing.Size(70, 20)
        Me.tbChemMinWaterLvl.TabIndex = 0
        '
        'tbChemName1
        '
        Me.tbChemName1.Location = New System.Drawing.Point(86, 30)
        Me.tbChemName1.Name = "tbChemName1"
        Me.tbChemName1.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName1.TabIndex = 1
        '
        'tbChemUnitsPerS1
        '
        Me.tbChemUnitsPerS1.Location = New System.Drawing.Point(281, 30)
        Me.tbChemUnitsPerS1.Name = "tbChemUnitsPerS1"
        Me.tbChemUnitsPerS1.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS1.TabIndex = 2
        '
        'tbChemUnit1
        '
        Me.tbChemUnit1.Location = New System.Drawing.Point(376, 30)
        Me.tbChemUnit1.Name = "tbChemUnit1"
        Me.tbChemUnit1.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit1.TabIndex = 3
        '
        'tbChemName2
        '
        Me.tbChemName2.Location = New System.Drawing.Point(86, 60)
        Me.tbChemName2.Name = "tbChemName2"
        Me.tbChemName2.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName2.TabIndex = 6
        '
        'tbChemUnitsPerS2
        '
        Me.tbChemUnitsPerS2.Location = New System.Drawing.Point(281, 60)
        Me.tbChemUnitsPerS2.Name = "tbChemUnitsPerS2"
        Me.tbChemUnitsPerS2.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS2.TabIndex = 7
        '
        'tbChemUnit2
        '
        Me.tbChemUnit2.Location = New System.Drawing.Point(376, 60)
        Me.tbChemUnit2.Name = "tbChemUnit2"
        Me.tbChemUnit2.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit2.TabIndex = 8
        '
        'tbChemName3
        '
        Me.tbChemName3.Location = New System.Drawing.Point(86, 90)
        Me.tbChemName3.Name = "tbChemName3"
        Me.tbChemName3.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName3.TabIndex = 11
        '
        'tbChemUnitsPerS3
        '
        Me.tbChemUnitsPerS3.Location = New System.Drawing.Point(281, 90)
        Me.tbChemUnitsPerS3.Name = "tbChemUnitsPerS3"
        Me.tbChemUnitsPerS3.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS3.TabIndex = 12
        '
        'tbChemUnit3
        '
        Me.tbChemUnit3.Location = New System.Drawing.Point(376, 90)
        Me.tbChemUnit3.Name = "tbChemUnit3"
        Me.tbChemUnit3.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit3.TabIndex = 13
        '
        'tbChemName4
        '
        Me.tbChemName4.Location = New System.Drawing.Point(86, 120)
        Me.tbChemName4.Name = "tbChemName4"
        Me.tbChemName4.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName4.TabIndex = 16
        '
        'tbChemUnitsPerS4
        '
        Me.tbChemUnitsPerS4.Location = New System.Drawing.Point(281, 120)
        Me.tbChemUnitsPerS4.Name = "tbChemUnitsPerS4"
        Me.tbChemUnitsPerS4.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS4.TabIndex = 17
        '
        'tbChemUnit4
        '
        Me.tbChemUnit4.Location = New System.Drawing.Point(376, 120)
        Me.tbChemUnit4.Name = "tbChemUnit4"
        Me.tbChemUnit4.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit4.TabIndex = 18
        '
        'tbChemName5
        '
        Me.tbChemName5.Location = New System.Drawing.Point(86, 150)
        Me.tbChemName5.Name = "tbChemName5"
        Me.tbChemName5.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName5.TabIndex = 21
        '
        'tbChemUnitsPerS5
        '
        Me.tbChemUnitsPerS5.Location = New System.Drawing.Point(281, 150)
        Me.tbChemUnitsPerS5.Name = "tbChemUnitsPerS5"
        Me.tbChemUnitsPerS5.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS5.TabIndex = 22
        '
        'tbChemUnit5
        '
        Me.tbChemUnit5.Location = New System.Drawing.Point(376, 150)
        Me.tbChemUnit5.Name = "tbChemUnit5"
        Me.tbChemUnit5.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit5.TabIndex = 23
        '
        'tbChemName6
        '
        Me.tbChemName6.Location = New System.Drawing.Point(86, 180)
        Me.tbChemName6.Name = "tbChemName6"
        Me.tbChemName6.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName6.TabIndex = 26
        '
        'tbChemUnitsPerS6
        '
        Me.tbChemUnitsPerS6.Location = New System.Drawing.Point(281, 180)
        Me.tbChemUnitsPerS6.Name = "tbChemUnitsPerS6"
        Me.tbChemUnitsPerS6.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS6.TabIndex = 27
        '
        'tbChemUnit6
        '
        Me.tbChemUnit6.Location = New System.Drawing.Point(376, 180)
        Me.tbChemUnit6.Name = "tbChemUnit6"
        Me.tbChemUnit6.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit6.TabIndex = 28
        '
        'tbChemName7
        '
        Me.tbChemName7.Location = New System.Drawing.Point(86, 210)
        Me.tbChemName7.Name = "tbChemName7"
        Me.tbChemName7.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName7.TabIndex = 32
        '
        'tbChemUnitsPerS7
        '
        Me.tbChemUnitsPerS7.Location = New System.Drawing.Point(281, 210)
        Me.tbChemUnitsPerS7.Name = "tbChemUnitsPerS7"
        Me.tbChemUnitsPerS7.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS7.TabIndex = 33
        '
        'tbChemUnit7
        '
        Me.tbChemUnit7.Location = New System.Drawing.Point(376, 210)
        Me.tbChemUnit7.Name = "tbChemUnit7"
        Me.tbChemUnit7.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit7.TabIndex = 34
        '
        'tbChemName8
        '
        Me.tbChemName8.Location = New System.Drawing.Point(86, 240)
        Me.tbChemName8.Name = "tbChemName8"
        Me.tbChemName8.Size = New System.Drawing.Size(176, 20)
        Me.tbChemName8.TabIndex = 37
        '
        'tbChemUnitsPerS8
        '
        Me.tbChemUnitsPerS8.Location = New System.Drawing.Point(281, 240)
        Me.tbChemUnitsPerS8.Name = "tbChemUnitsPerS8"
        Me.tbChemUnitsPerS8.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnitsPerS8.TabIndex = 38
        '
        'tbChemUnit8
        '
        Me.tbChemUnit8.Location = New System.Drawing.Point(376, 240)
        Me.tbChemUnit8.Name = "tbChemUnit8"
        Me.tbChemUnit8.Size = New System.Drawing.Size(77, 20)
        Me.tbChemUnit8.TabIndex = 39
        '
        'frmParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1144, 537)
        Me.Controls.Add(Me.TabCntrl_Param)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Formula Control Parameters"
        Me.TabCntrl_Param.ResumeLayout(False)
        Me.TabPage_FC_Param.ResumeLayout(False)
        Me.TabPage_FC_Param.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPageChem.ResumeLayout(False)
        Me.TabPageChem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabCntrl_Param As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_FC_Param As System.Windows.Forms.TabPage
    Friend WithEvents TabPageChem As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbWasteDrain As System.Windows.Forms.CheckBox
    Friend WithEvents cbDrain2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cb3W_Installed As System.Windows.Forms.CheckBox
    Friend WithEvents cbHW_Installed As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cbSteamSatisfyHoldTimer As System.Windows.Forms.CheckBox
    Friend WithEvents cbReverseDrains As System.Windows.Forms.CheckBox
    Friend WithEvents cbHoldChemAccum As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cbChem1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem6 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam6 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem7 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam7 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChem8 As System.Windows.Forms.CheckBox
    Friend WithEvents cbChemDisalbleSteam8 As System.Windows.Forms.CheckBox
    Friend WithEvents tbSteamGain As WELLANIX.MyTextBox
    Friend WithEvents tbSteamIntegral As WELLANIX.MyTextBox
    Friend WithEvents tbLowLevelDB As WELLANIX.MyTextBox
    Friend WithEvents tbUpperLvlDeadband As WELLANIX.MyTextBox
    Friend WithEvents tbLowLvlMaint As WELLANIX.MyTextBox
    Friend WithEvents tbSteamWD As WELLANIX.MyTextBox
    Friend WithEvents tbChemWD As WELLANIX.MyTextBox
    Friend WithEvents tbDrainWD As WELLANIX.MyTextBox
    Friend WithEvents tbUnloadWD As WELLANIX.MyTextBox
    Friend WithEvents tbMaxMaintFills As WELLANIX.MyTextBox
    Friend WithEvents tbSteamMinWaterLvl As WELLANIX.MyTextBox
    Friend WithEvents tbExtractMaxWaterLvl As WELLANIX.MyTextBox
    Friend WithEvents tbChemMinWaterLvl As WELLANIX.MyTextBox
    Friend WithEvents tbSteamDerivative As WELLANIX.MyTextBox
    Friend WithEvents tbFillWD As WELLANIX.MyTextBox
    Friend WithEvents tbMaxOOB_Retries As WELLANIX.MyTextBox
    Friend WithEvents tbMaxMaintSteams As WELLANIX.MyTextBox
    Friend WithEvents tbMaxCleanWeight As WELLANIX.MyTextBox
    Friend WithEvents tbLevelSamples As WELLANIX.MyTextBox
    Friend WithEvents tbLevelSatisified As WELLANIX.MyTextBox
    Friend WithEvents tbMaxFillLevel As WELLANIX.MyTextBox
    Friend WithEvents tbChemName1 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS1 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit1 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName2 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS2 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit2 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName3 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS3 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit3 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName4 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS4 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit4 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName5 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS5 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit5 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName6 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS6 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit6 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName7 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS7 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit7 As WELLANIX.MyTextBox
    Friend WithEvents tbChemName8 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnitsPerS8 As WELLANIX.MyTextBox
    Friend WithEvents tbChemUnit8 As WELLANIX.MyTextBox
    Friend WithEvents tbDrainDuty As WELLANIX.MyTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tbDrainPeriod As WELLANIX.MyTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tbAutoLogOut As WELLANIX.MyTextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cbWeightPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents tbDB_Name As WELLANIX.MyTextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents tbDB_Password As WELLANIX.MyTextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents tbDB_User As WELLANIX.MyTextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents tbDB_Host As WELLANIX.MyTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents tbIgnoreTrenchSwLvl As WELLANIX.MyTextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents tbTrenchLvlOk As WELLANIX.MyTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents tbThirdWaterOverride As WELLANIX.MyTextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tbVOC_CondenserThreshold As WELLANIX.MyTextBox
    Friend WithEvents lblVOC_CondenserThreshold As System.Windows.Forms.Label
    Friend WithEvents cbTW_Installed As System.Windows.Forms.CheckBox
    Friend WithEvents tbVOC_SteamDerivative As WELLANIX.MyTextBox
    Friend WithEvents lblVOC_SteamDerivative As System.Windows.Forms.Label
    Friend WithEvents tbVOC_SteamGain As WELLANIX.MyTextBox
    Friend WithEvents lblVOC_SteamGain As System.Windows.Forms.Label
    Friend WithEvents tbVOC_SteamIntegral As WELLANIX.MyTextBox
    Friend WithEvents lblVOC_SteamIntegral As System.Windows.Forms.Label
    Friend WithEvents tbVOC_BasketPurge As WELLANIX.MyTextBox
    Friend WithEvents lblVOC_BasketPurge As System.Windows.Forms.Label
    Friend WithEvents cb4W_Installed As System.Windows.Forms.CheckBox
End Class
