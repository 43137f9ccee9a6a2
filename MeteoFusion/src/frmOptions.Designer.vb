<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.grpCity = New System.Windows.Forms.GroupBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.btnCitySearch = New System.Windows.Forms.Button
        Me.cboCitiesList = New System.Windows.Forms.ComboBox
        Me.rdiCustom = New System.Windows.Forms.RadioButton
        Me.rdiList = New System.Windows.Forms.RadioButton
        Me.txtCityName = New System.Windows.Forms.TextBox
        Me.txtCityCode = New System.Windows.Forms.TextBox
        Me.cboCity = New System.Windows.Forms.ComboBox
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tabWeather = New System.Windows.Forms.TabPage
        Me.grpUnits = New System.Windows.Forms.GroupBox
        Me.rdiMetric = New System.Windows.Forms.RadioButton
        Me.rdiImperial = New System.Windows.Forms.RadioButton
        Me.grpAddress = New System.Windows.Forms.GroupBox
        Me.btnSearchURLDefault = New System.Windows.Forms.Button
        Me.btnInformationURLDefault = New System.Windows.Forms.Button
        Me.lblSearchURL = New System.Windows.Forms.Label
        Me.lblInformationURL = New System.Windows.Forms.Label
        Me.lnkURL = New System.Windows.Forms.LinkLabel
        Me.lblInformation = New System.Windows.Forms.Label
        Me.txtSearchURL = New System.Windows.Forms.TextBox
        Me.txtInformationURL = New System.Windows.Forms.TextBox
        Me.tabDesktop = New System.Windows.Forms.TabPage
        Me.pnlSkin = New System.Windows.Forms.Panel
        Me.txtCustomCity = New System.Windows.Forms.TextBox
        Me.chkSkinCustomCity = New System.Windows.Forms.CheckBox
        Me.grpSkinVars = New System.Windows.Forms.GroupBox
        Me.lstVars = New System.Windows.Forms.ListBox
        Me.mskSkinVars = New System.Windows.Forms.MaskedTextBox
        Me.grpSkinDrawMode = New System.Windows.Forms.GroupBox
        Me.cboSkinDrawMode = New System.Windows.Forms.ComboBox
        Me.lstSkins = New System.Windows.Forms.ListBox
        Me.picSkinEmail = New System.Windows.Forms.PictureBox
        Me.lblSkinAuthor = New System.Windows.Forms.Label
        Me.lblSkinDate = New System.Windows.Forms.Label
        Me.lblSkinName = New System.Windows.Forms.Label
        Me.picSkinPreview = New System.Windows.Forms.PictureBox
        Me.lnkSkinWebsite = New System.Windows.Forms.LinkLabel
        Me.lnkSkins = New System.Windows.Forms.LinkLabel
        Me.chkSkin = New System.Windows.Forms.CheckBox
        Me.tabIcons = New System.Windows.Forms.TabPage
        Me.lnkIconsets = New System.Windows.Forms.LinkLabel
        Me.PanelIconSet = New System.Windows.Forms.Panel
        Me.lnkMissingFiles = New System.Windows.Forms.LinkLabel
        Me.btnIconSet = New System.Windows.Forms.Button
        Me.lblIconSet = New System.Windows.Forms.Label
        Me.txtIconSet = New System.Windows.Forms.TextBox
        Me.grpIconSetPreview = New System.Windows.Forms.GroupBox
        Me.picIconSet3 = New System.Windows.Forms.PictureBox
        Me.picIconSet1 = New System.Windows.Forms.PictureBox
        Me.picIconSet4 = New System.Windows.Forms.PictureBox
        Me.picIconSet5 = New System.Windows.Forms.PictureBox
        Me.picIconSet6 = New System.Windows.Forms.PictureBox
        Me.picIconSet2 = New System.Windows.Forms.PictureBox
        Me.chkUseIconSet = New System.Windows.Forms.CheckBox
        Me.tabSystray = New System.Windows.Forms.TabPage
        Me.grpPreview = New System.Windows.Forms.GroupBox
        Me.pnlPreview = New System.Windows.Forms.Panel
        Me.picPreview = New System.Windows.Forms.PictureBox
        Me.grpIcon = New System.Windows.Forms.GroupBox
        Me.lblFontSize = New System.Windows.Forms.Label
        Me.lblDrawMode = New System.Windows.Forms.Label
        Me.chkFontBold = New System.Windows.Forms.CheckBox
        Me.rdiTwoIco = New System.Windows.Forms.RadioButton
        Me.rdiOneIco = New System.Windows.Forms.RadioButton
        Me.cboDrawMode = New System.Windows.Forms.ComboBox
        Me.chkIconBackground = New System.Windows.Forms.CheckBox
        Me.lblIconText = New System.Windows.Forms.Label
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown
        Me.btnBackgroundColor = New System.Windows.Forms.Button
        Me.btnTextColor = New System.Windows.Forms.Button
        Me.grpDisplay = New System.Windows.Forms.GroupBox
        Me.rdiDisplayType3 = New System.Windows.Forms.RadioButton
        Me.rdiDisplayType1 = New System.Windows.Forms.RadioButton
        Me.rdiDisplayType2 = New System.Windows.Forms.RadioButton
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.grpUpdate = New System.Windows.Forms.GroupBox
        Me.nudUpdateInterval = New System.Windows.Forms.NumericUpDown
        Me.chkStartUpdate = New System.Windows.Forms.CheckBox
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox
        Me.grpStart = New System.Windows.Forms.GroupBox
        Me.chkTray = New System.Windows.Forms.CheckBox
        Me.chkStart = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.folderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.colorDlg = New System.Windows.Forms.ColorDialog
        Me.tipSkinWebsite = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnApply = New System.Windows.Forms.Button
        Me.grpCity.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tabWeather.SuspendLayout()
        Me.grpUnits.SuspendLayout()
        Me.grpAddress.SuspendLayout()
        Me.tabDesktop.SuspendLayout()
        Me.pnlSkin.SuspendLayout()
        Me.grpSkinVars.SuspendLayout()
        Me.grpSkinDrawMode.SuspendLayout()
        CType(Me.picSkinEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSkinPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIcons.SuspendLayout()
        Me.PanelIconSet.SuspendLayout()
        Me.grpIconSetPreview.SuspendLayout()
        CType(Me.picIconSet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSet4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSet5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSet6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIconSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSystray.SuspendLayout()
        Me.grpPreview.SuspendLayout()
        Me.pnlPreview.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpIcon.SuspendLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisplay.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpUpdate.SuspendLayout()
        CType(Me.nudUpdateInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStart.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpCity
        '
        Me.grpCity.Controls.Add(Me.txtCity)
        Me.grpCity.Controls.Add(Me.btnCitySearch)
        Me.grpCity.Controls.Add(Me.cboCitiesList)
        Me.grpCity.Controls.Add(Me.rdiCustom)
        Me.grpCity.Controls.Add(Me.rdiList)
        Me.grpCity.Controls.Add(Me.txtCityName)
        Me.grpCity.Controls.Add(Me.txtCityCode)
        Me.grpCity.Controls.Add(Me.cboCity)
        Me.grpCity.Location = New System.Drawing.Point(8, 144)
        Me.grpCity.Name = "grpCity"
        Me.grpCity.Size = New System.Drawing.Size(456, 72)
        Me.grpCity.TabIndex = 1
        Me.grpCity.TabStop = False
        Me.grpCity.Text = "_city"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(376, 16)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.ReadOnly = True
        Me.txtCity.Size = New System.Drawing.Size(72, 20)
        Me.txtCity.TabIndex = 3
        '
        'btnCitySearch
        '
        Me.btnCitySearch.Location = New System.Drawing.Point(120, 40)
        Me.btnCitySearch.Name = "btnCitySearch"
        Me.btnCitySearch.Size = New System.Drawing.Size(120, 21)
        Me.btnCitySearch.TabIndex = 5
        Me.btnCitySearch.Text = "_search"
        Me.btnCitySearch.UseVisualStyleBackColor = True
        '
        'cboCitiesList
        '
        Me.cboCitiesList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCitiesList.FormattingEnabled = True
        Me.cboCitiesList.Location = New System.Drawing.Point(120, 16)
        Me.cboCitiesList.Name = "cboCitiesList"
        Me.cboCitiesList.Size = New System.Drawing.Size(120, 21)
        Me.cboCitiesList.TabIndex = 1
        '
        'rdiCustom
        '
        Me.rdiCustom.AutoSize = True
        Me.rdiCustom.Location = New System.Drawing.Point(8, 40)
        Me.rdiCustom.Name = "rdiCustom"
        Me.rdiCustom.Size = New System.Drawing.Size(65, 17)
        Me.rdiCustom.TabIndex = 4
        Me.rdiCustom.Text = "_custom"
        Me.rdiCustom.UseVisualStyleBackColor = True
        '
        'rdiList
        '
        Me.rdiList.AutoSize = True
        Me.rdiList.Location = New System.Drawing.Point(8, 16)
        Me.rdiList.Name = "rdiList"
        Me.rdiList.Size = New System.Drawing.Size(43, 17)
        Me.rdiList.TabIndex = 0
        Me.rdiList.Text = "_list"
        Me.rdiList.UseVisualStyleBackColor = True
        '
        'txtCityName
        '
        Me.txtCityName.Location = New System.Drawing.Point(248, 40)
        Me.txtCityName.Name = "txtCityName"
        Me.txtCityName.Size = New System.Drawing.Size(120, 20)
        Me.txtCityName.TabIndex = 6
        '
        'txtCityCode
        '
        Me.txtCityCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCityCode.Location = New System.Drawing.Point(376, 40)
        Me.txtCityCode.MaxLength = 8
        Me.txtCityCode.Name = "txtCityCode"
        Me.txtCityCode.Size = New System.Drawing.Size(72, 20)
        Me.txtCityCode.TabIndex = 7
        '
        'cboCity
        '
        Me.cboCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCity.FormattingEnabled = True
        Me.cboCity.Location = New System.Drawing.Point(248, 16)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(120, 21)
        Me.cboCity.TabIndex = 2
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tabWeather)
        Me.tabOptions.Controls.Add(Me.tabDesktop)
        Me.tabOptions.Controls.Add(Me.tabIcons)
        Me.tabOptions.Controls.Add(Me.tabSystray)
        Me.tabOptions.Controls.Add(Me.tabGeneral)
        Me.tabOptions.Location = New System.Drawing.Point(8, 8)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(480, 296)
        Me.tabOptions.TabIndex = 0
        '
        'tabWeather
        '
        Me.tabWeather.Controls.Add(Me.grpUnits)
        Me.tabWeather.Controls.Add(Me.grpAddress)
        Me.tabWeather.Controls.Add(Me.grpCity)
        Me.tabWeather.ImageIndex = 0
        Me.tabWeather.Location = New System.Drawing.Point(4, 22)
        Me.tabWeather.Name = "tabWeather"
        Me.tabWeather.Size = New System.Drawing.Size(472, 270)
        Me.tabWeather.TabIndex = 4
        Me.tabWeather.Text = "_weather"
        Me.tabWeather.UseVisualStyleBackColor = True
        '
        'grpUnits
        '
        Me.grpUnits.Controls.Add(Me.rdiMetric)
        Me.grpUnits.Controls.Add(Me.rdiImperial)
        Me.grpUnits.Location = New System.Drawing.Point(8, 224)
        Me.grpUnits.Name = "grpUnits"
        Me.grpUnits.Size = New System.Drawing.Size(456, 40)
        Me.grpUnits.TabIndex = 2
        Me.grpUnits.TabStop = False
        Me.grpUnits.Text = "_units"
        '
        'rdiMetric
        '
        Me.rdiMetric.AutoSize = True
        Me.rdiMetric.Location = New System.Drawing.Point(232, 16)
        Me.rdiMetric.Name = "rdiMetric"
        Me.rdiMetric.Size = New System.Drawing.Size(59, 17)
        Me.rdiMetric.TabIndex = 1
        Me.rdiMetric.TabStop = True
        Me.rdiMetric.Text = "_metric"
        Me.rdiMetric.UseVisualStyleBackColor = True
        '
        'rdiImperial
        '
        Me.rdiImperial.AutoSize = True
        Me.rdiImperial.Location = New System.Drawing.Point(8, 16)
        Me.rdiImperial.Name = "rdiImperial"
        Me.rdiImperial.Size = New System.Drawing.Size(66, 17)
        Me.rdiImperial.TabIndex = 0
        Me.rdiImperial.TabStop = True
        Me.rdiImperial.Text = "_imperial"
        Me.rdiImperial.UseVisualStyleBackColor = True
        '
        'grpAddress
        '
        Me.grpAddress.Controls.Add(Me.btnSearchURLDefault)
        Me.grpAddress.Controls.Add(Me.btnInformationURLDefault)
        Me.grpAddress.Controls.Add(Me.lblSearchURL)
        Me.grpAddress.Controls.Add(Me.lblInformationURL)
        Me.grpAddress.Controls.Add(Me.lnkURL)
        Me.grpAddress.Controls.Add(Me.lblInformation)
        Me.grpAddress.Controls.Add(Me.txtSearchURL)
        Me.grpAddress.Controls.Add(Me.txtInformationURL)
        Me.grpAddress.Location = New System.Drawing.Point(8, 8)
        Me.grpAddress.Name = "grpAddress"
        Me.grpAddress.Size = New System.Drawing.Size(456, 128)
        Me.grpAddress.TabIndex = 0
        Me.grpAddress.TabStop = False
        Me.grpAddress.Text = "_address"
        '
        'btnSearchURLDefault
        '
        Me.btnSearchURLDefault.Location = New System.Drawing.Point(384, 72)
        Me.btnSearchURLDefault.Name = "btnSearchURLDefault"
        Me.btnSearchURLDefault.Size = New System.Drawing.Size(64, 20)
        Me.btnSearchURLDefault.TabIndex = 5
        Me.btnSearchURLDefault.Text = "_default"
        Me.btnSearchURLDefault.UseVisualStyleBackColor = True
        '
        'btnInformationURLDefault
        '
        Me.btnInformationURLDefault.Location = New System.Drawing.Point(384, 32)
        Me.btnInformationURLDefault.Name = "btnInformationURLDefault"
        Me.btnInformationURLDefault.Size = New System.Drawing.Size(64, 20)
        Me.btnInformationURLDefault.TabIndex = 2
        Me.btnInformationURLDefault.Text = "_default"
        Me.btnInformationURLDefault.UseVisualStyleBackColor = True
        '
        'lblSearchURL
        '
        Me.lblSearchURL.AutoSize = True
        Me.lblSearchURL.Location = New System.Drawing.Point(8, 56)
        Me.lblSearchURL.Name = "lblSearchURL"
        Me.lblSearchURL.Size = New System.Drawing.Size(45, 13)
        Me.lblSearchURL.TabIndex = 3
        Me.lblSearchURL.Text = "_search"
        '
        'lblInformationURL
        '
        Me.lblInformationURL.AutoSize = True
        Me.lblInformationURL.Location = New System.Drawing.Point(8, 16)
        Me.lblInformationURL.Name = "lblInformationURL"
        Me.lblInformationURL.Size = New System.Drawing.Size(64, 13)
        Me.lblInformationURL.TabIndex = 0
        Me.lblInformationURL.Text = "_information"
        '
        'lnkURL
        '
        Me.lnkURL.AutoSize = True
        Me.lnkURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkURL.Location = New System.Drawing.Point(8, 112)
        Me.lnkURL.Name = "lnkURL"
        Me.lnkURL.Size = New System.Drawing.Size(20, 12)
        Me.lnkURL.TabIndex = 7
        Me.lnkURL.TabStop = True
        Me.lnkURL.Text = "_url"
        '
        'lblInformation
        '
        Me.lblInformation.AutoSize = True
        Me.lblInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformation.Location = New System.Drawing.Point(8, 96)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(56, 12)
        Me.lblInformation.TabIndex = 6
        Me.lblInformation.Text = "_information"
        '
        'txtSearchURL
        '
        Me.txtSearchURL.Location = New System.Drawing.Point(8, 72)
        Me.txtSearchURL.Name = "txtSearchURL"
        Me.txtSearchURL.Size = New System.Drawing.Size(376, 20)
        Me.txtSearchURL.TabIndex = 4
        '
        'txtInformationURL
        '
        Me.txtInformationURL.Location = New System.Drawing.Point(8, 32)
        Me.txtInformationURL.Name = "txtInformationURL"
        Me.txtInformationURL.Size = New System.Drawing.Size(376, 20)
        Me.txtInformationURL.TabIndex = 1
        '
        'tabDesktop
        '
        Me.tabDesktop.Controls.Add(Me.pnlSkin)
        Me.tabDesktop.Controls.Add(Me.lnkSkins)
        Me.tabDesktop.Controls.Add(Me.chkSkin)
        Me.tabDesktop.Location = New System.Drawing.Point(4, 22)
        Me.tabDesktop.Name = "tabDesktop"
        Me.tabDesktop.Size = New System.Drawing.Size(472, 270)
        Me.tabDesktop.TabIndex = 6
        Me.tabDesktop.Text = "_desktop"
        Me.tabDesktop.UseVisualStyleBackColor = True
        '
        'pnlSkin
        '
        Me.pnlSkin.Controls.Add(Me.txtCustomCity)
        Me.pnlSkin.Controls.Add(Me.chkSkinCustomCity)
        Me.pnlSkin.Controls.Add(Me.grpSkinVars)
        Me.pnlSkin.Controls.Add(Me.grpSkinDrawMode)
        Me.pnlSkin.Controls.Add(Me.lstSkins)
        Me.pnlSkin.Controls.Add(Me.picSkinEmail)
        Me.pnlSkin.Controls.Add(Me.lblSkinAuthor)
        Me.pnlSkin.Controls.Add(Me.lblSkinDate)
        Me.pnlSkin.Controls.Add(Me.lblSkinName)
        Me.pnlSkin.Controls.Add(Me.picSkinPreview)
        Me.pnlSkin.Controls.Add(Me.lnkSkinWebsite)
        Me.pnlSkin.Location = New System.Drawing.Point(8, 24)
        Me.pnlSkin.Name = "pnlSkin"
        Me.pnlSkin.Size = New System.Drawing.Size(456, 240)
        Me.pnlSkin.TabIndex = 2
        '
        'txtCustomCity
        '
        Me.txtCustomCity.Enabled = False
        Me.txtCustomCity.Location = New System.Drawing.Point(320, 216)
        Me.txtCustomCity.Name = "txtCustomCity"
        Me.txtCustomCity.Size = New System.Drawing.Size(136, 20)
        Me.txtCustomCity.TabIndex = 8
        '
        'chkSkinCustomCity
        '
        Me.chkSkinCustomCity.AutoSize = True
        Me.chkSkinCustomCity.Location = New System.Drawing.Point(320, 200)
        Me.chkSkinCustomCity.Name = "chkSkinCustomCity"
        Me.chkSkinCustomCity.Size = New System.Drawing.Size(82, 17)
        Me.chkSkinCustomCity.TabIndex = 7
        Me.chkSkinCustomCity.Text = "_customcity"
        Me.chkSkinCustomCity.UseVisualStyleBackColor = True
        '
        'grpSkinVars
        '
        Me.grpSkinVars.Controls.Add(Me.lstVars)
        Me.grpSkinVars.Controls.Add(Me.mskSkinVars)
        Me.grpSkinVars.Location = New System.Drawing.Point(320, 56)
        Me.grpSkinVars.Name = "grpSkinVars"
        Me.grpSkinVars.Size = New System.Drawing.Size(136, 136)
        Me.grpSkinVars.TabIndex = 6
        Me.grpSkinVars.TabStop = False
        Me.grpSkinVars.Text = "_skinvars"
        '
        'lstVars
        '
        Me.lstVars.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVars.FormattingEnabled = True
        Me.lstVars.IntegralHeight = False
        Me.lstVars.ItemHeight = 11
        Me.lstVars.Location = New System.Drawing.Point(8, 34)
        Me.lstVars.Name = "lstVars"
        Me.lstVars.Size = New System.Drawing.Size(120, 96)
        Me.lstVars.TabIndex = 1
        '
        'mskSkinVars
        '
        Me.mskSkinVars.Location = New System.Drawing.Point(8, 14)
        Me.mskSkinVars.Mask = "0-0-0-0-0-0-0-0"
        Me.mskSkinVars.Name = "mskSkinVars"
        Me.mskSkinVars.Size = New System.Drawing.Size(120, 20)
        Me.mskSkinVars.TabIndex = 0
        '
        'grpSkinDrawMode
        '
        Me.grpSkinDrawMode.Controls.Add(Me.cboSkinDrawMode)
        Me.grpSkinDrawMode.Location = New System.Drawing.Point(320, 8)
        Me.grpSkinDrawMode.Name = "grpSkinDrawMode"
        Me.grpSkinDrawMode.Size = New System.Drawing.Size(136, 40)
        Me.grpSkinDrawMode.TabIndex = 5
        Me.grpSkinDrawMode.TabStop = False
        Me.grpSkinDrawMode.Text = "_drawmode"
        '
        'cboSkinDrawMode
        '
        Me.cboSkinDrawMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSkinDrawMode.Items.AddRange(New Object() {"Normal", "AntiAlias", "ClearType"})
        Me.cboSkinDrawMode.Location = New System.Drawing.Point(8, 14)
        Me.cboSkinDrawMode.Name = "cboSkinDrawMode"
        Me.cboSkinDrawMode.Size = New System.Drawing.Size(120, 21)
        Me.cboSkinDrawMode.TabIndex = 0
        '
        'lstSkins
        '
        Me.lstSkins.FormattingEnabled = True
        Me.lstSkins.IntegralHeight = False
        Me.lstSkins.Location = New System.Drawing.Point(0, 8)
        Me.lstSkins.Name = "lstSkins"
        Me.lstSkins.Size = New System.Drawing.Size(136, 232)
        Me.lstSkins.TabIndex = 0
        '
        'picSkinEmail
        '
        Me.picSkinEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSkinEmail.Image = My.Resources.Resources.email
        Me.picSkinEmail.Location = New System.Drawing.Point(196, 208)
        Me.picSkinEmail.Name = "picSkinEmail"
        Me.picSkinEmail.Size = New System.Drawing.Size(16, 16)
        Me.picSkinEmail.TabIndex = 20
        Me.picSkinEmail.TabStop = False
        Me.picSkinEmail.Visible = False
        '
        'lblSkinAuthor
        '
        Me.lblSkinAuthor.AutoSize = True
        Me.lblSkinAuthor.Location = New System.Drawing.Point(148, 208)
        Me.lblSkinAuthor.Name = "lblSkinAuthor"
        Me.lblSkinAuthor.Size = New System.Drawing.Size(43, 13)
        Me.lblSkinAuthor.TabIndex = 3
        Me.lblSkinAuthor.Text = "_author"
        '
        'lblSkinDate
        '
        Me.lblSkinDate.AutoSize = True
        Me.lblSkinDate.Location = New System.Drawing.Point(148, 192)
        Me.lblSkinDate.Name = "lblSkinDate"
        Me.lblSkinDate.Size = New System.Drawing.Size(34, 13)
        Me.lblSkinDate.TabIndex = 2
        Me.lblSkinDate.Text = "_date"
        '
        'lblSkinName
        '
        Me.lblSkinName.AutoSize = True
        Me.lblSkinName.Location = New System.Drawing.Point(148, 176)
        Me.lblSkinName.Name = "lblSkinName"
        Me.lblSkinName.Size = New System.Drawing.Size(39, 13)
        Me.lblSkinName.TabIndex = 1
        Me.lblSkinName.Text = "_name"
        '
        'picSkinPreview
        '
        Me.picSkinPreview.BackColor = System.Drawing.Color.White
        Me.picSkinPreview.Location = New System.Drawing.Point(148, 8)
        Me.picSkinPreview.Name = "picSkinPreview"
        Me.picSkinPreview.Size = New System.Drawing.Size(160, 160)
        Me.picSkinPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSkinPreview.TabIndex = 0
        Me.picSkinPreview.TabStop = False
        '
        'lnkSkinWebsite
        '
        Me.lnkSkinWebsite.AutoSize = True
        Me.lnkSkinWebsite.Location = New System.Drawing.Point(148, 224)
        Me.lnkSkinWebsite.Name = "lnkSkinWebsite"
        Me.lnkSkinWebsite.Size = New System.Drawing.Size(49, 13)
        Me.lnkSkinWebsite.TabIndex = 4
        Me.lnkSkinWebsite.TabStop = True
        Me.lnkSkinWebsite.Text = "_website"
        '
        'lnkSkins
        '
        Me.lnkSkins.Location = New System.Drawing.Point(264, 8)
        Me.lnkSkins.Name = "lnkSkins"
        Me.lnkSkins.Size = New System.Drawing.Size(200, 16)
        Me.lnkSkins.TabIndex = 1
        Me.lnkSkins.TabStop = True
        Me.lnkSkins.Text = "_downloadskins"
        Me.lnkSkins.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSkin
        '
        Me.chkSkin.AutoSize = True
        Me.chkSkin.Location = New System.Drawing.Point(8, 8)
        Me.chkSkin.Name = "chkSkin"
        Me.chkSkin.Size = New System.Drawing.Size(83, 17)
        Me.chkSkin.TabIndex = 0
        Me.chkSkin.Text = "_skindisplay"
        Me.chkSkin.UseVisualStyleBackColor = True
        '
        'tabIcons
        '
        Me.tabIcons.Controls.Add(Me.lnkIconsets)
        Me.tabIcons.Controls.Add(Me.PanelIconSet)
        Me.tabIcons.Controls.Add(Me.chkUseIconSet)
        Me.tabIcons.Location = New System.Drawing.Point(4, 22)
        Me.tabIcons.Name = "tabIcons"
        Me.tabIcons.Size = New System.Drawing.Size(472, 270)
        Me.tabIcons.TabIndex = 7
        Me.tabIcons.Text = "_icons"
        Me.tabIcons.UseVisualStyleBackColor = True
        '
        'lnkIconsets
        '
        Me.lnkIconsets.Location = New System.Drawing.Point(264, 8)
        Me.lnkIconsets.Name = "lnkIconsets"
        Me.lnkIconsets.Size = New System.Drawing.Size(200, 13)
        Me.lnkIconsets.TabIndex = 1
        Me.lnkIconsets.TabStop = True
        Me.lnkIconsets.Text = "_downloadicons"
        Me.lnkIconsets.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelIconSet
        '
        Me.PanelIconSet.Controls.Add(Me.lnkMissingFiles)
        Me.PanelIconSet.Controls.Add(Me.btnIconSet)
        Me.PanelIconSet.Controls.Add(Me.lblIconSet)
        Me.PanelIconSet.Controls.Add(Me.txtIconSet)
        Me.PanelIconSet.Controls.Add(Me.grpIconSetPreview)
        Me.PanelIconSet.Enabled = False
        Me.PanelIconSet.Location = New System.Drawing.Point(8, 24)
        Me.PanelIconSet.Name = "PanelIconSet"
        Me.PanelIconSet.Size = New System.Drawing.Size(456, 176)
        Me.PanelIconSet.TabIndex = 2
        '
        'lnkMissingFiles
        '
        Me.lnkMissingFiles.AutoSize = True
        Me.lnkMissingFiles.Location = New System.Drawing.Point(8, 152)
        Me.lnkMissingFiles.Name = "lnkMissingFiles"
        Me.lnkMissingFiles.Size = New System.Drawing.Size(65, 13)
        Me.lnkMissingFiles.TabIndex = 4
        Me.lnkMissingFiles.TabStop = True
        Me.lnkMissingFiles.Text = "_missingfiles"
        Me.lnkMissingFiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkMissingFiles.Visible = False
        '
        'btnIconSet
        '
        Me.btnIconSet.Image = My.Resources.Resources.folder
        Me.btnIconSet.Location = New System.Drawing.Point(424, 22)
        Me.btnIconSet.Name = "btnIconSet"
        Me.btnIconSet.Size = New System.Drawing.Size(24, 24)
        Me.btnIconSet.TabIndex = 2
        '
        'lblIconSet
        '
        Me.lblIconSet.AutoSize = True
        Me.lblIconSet.Location = New System.Drawing.Point(8, 8)
        Me.lblIconSet.Name = "lblIconSet"
        Me.lblIconSet.Size = New System.Drawing.Size(41, 13)
        Me.lblIconSet.TabIndex = 0
        Me.lblIconSet.Text = "_select"
        '
        'txtIconSet
        '
        Me.txtIconSet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtIconSet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.txtIconSet.Location = New System.Drawing.Point(8, 24)
        Me.txtIconSet.Name = "txtIconSet"
        Me.txtIconSet.Size = New System.Drawing.Size(416, 20)
        Me.txtIconSet.TabIndex = 1
        '
        'grpIconSetPreview
        '
        Me.grpIconSetPreview.Controls.Add(Me.picIconSet3)
        Me.grpIconSetPreview.Controls.Add(Me.picIconSet1)
        Me.grpIconSetPreview.Controls.Add(Me.picIconSet4)
        Me.grpIconSetPreview.Controls.Add(Me.picIconSet5)
        Me.grpIconSetPreview.Controls.Add(Me.picIconSet6)
        Me.grpIconSetPreview.Controls.Add(Me.picIconSet2)
        Me.grpIconSetPreview.Location = New System.Drawing.Point(8, 56)
        Me.grpIconSetPreview.Name = "grpIconSetPreview"
        Me.grpIconSetPreview.Size = New System.Drawing.Size(440, 88)
        Me.grpIconSetPreview.TabIndex = 3
        Me.grpIconSetPreview.TabStop = False
        Me.grpIconSetPreview.Text = "_preview"
        '
        'picIconSet3
        '
        Me.picIconSet3.Location = New System.Drawing.Point(152, 16)
        Me.picIconSet3.Name = "picIconSet3"
        Me.picIconSet3.Size = New System.Drawing.Size(64, 64)
        Me.picIconSet3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIconSet3.TabIndex = 4
        Me.picIconSet3.TabStop = False
        '
        'picIconSet1
        '
        Me.picIconSet1.Location = New System.Drawing.Point(8, 16)
        Me.picIconSet1.Name = "picIconSet1"
        Me.picIconSet1.Size = New System.Drawing.Size(64, 64)
        Me.picIconSet1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIconSet1.TabIndex = 3
        Me.picIconSet1.TabStop = False
        '
        'picIconSet4
        '
        Me.picIconSet4.Location = New System.Drawing.Point(224, 16)
        Me.picIconSet4.Name = "picIconSet4"
        Me.picIconSet4.Size = New System.Drawing.Size(64, 64)
        Me.picIconSet4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIconSet4.TabIndex = 6
        Me.picIconSet4.TabStop = False
        '
        'picIconSet5
        '
        Me.picIconSet5.Location = New System.Drawing.Point(296, 16)
        Me.picIconSet5.Name = "picIconSet5"
        Me.picIconSet5.Size = New System.Drawing.Size(64, 64)
        Me.picIconSet5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIconSet5.TabIndex = 8
        Me.picIconSet5.TabStop = False
        '
        'picIconSet6
        '
        Me.picIconSet6.Location = New System.Drawing.Point(368, 16)
        Me.picIconSet6.Name = "picIconSet6"
        Me.picIconSet6.Size = New System.Drawing.Size(64, 64)
        Me.picIconSet6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIconSet6.TabIndex = 7
        Me.picIconSet6.TabStop = False
        '
        'picIconSet2
        '
        Me.picIconSet2.Location = New System.Drawing.Point(80, 16)
        Me.picIconSet2.Name = "picIconSet2"
        Me.picIconSet2.Size = New System.Drawing.Size(64, 64)
        Me.picIconSet2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picIconSet2.TabIndex = 5
        Me.picIconSet2.TabStop = False
        '
        'chkUseIconSet
        '
        Me.chkUseIconSet.AutoSize = True
        Me.chkUseIconSet.Location = New System.Drawing.Point(8, 8)
        Me.chkUseIconSet.Name = "chkUseIconSet"
        Me.chkUseIconSet.Size = New System.Drawing.Size(83, 17)
        Me.chkUseIconSet.TabIndex = 0
        Me.chkUseIconSet.Text = "_useiconset"
        '
        'tabSystray
        '
        Me.tabSystray.Controls.Add(Me.grpPreview)
        Me.tabSystray.Controls.Add(Me.grpIcon)
        Me.tabSystray.Controls.Add(Me.grpDisplay)
        Me.tabSystray.Location = New System.Drawing.Point(4, 22)
        Me.tabSystray.Name = "tabSystray"
        Me.tabSystray.Size = New System.Drawing.Size(472, 270)
        Me.tabSystray.TabIndex = 2
        Me.tabSystray.Text = "_systray"
        Me.tabSystray.UseVisualStyleBackColor = True
        '
        'grpPreview
        '
        Me.grpPreview.Controls.Add(Me.pnlPreview)
        Me.grpPreview.Location = New System.Drawing.Point(8, 200)
        Me.grpPreview.Name = "grpPreview"
        Me.grpPreview.Size = New System.Drawing.Size(456, 56)
        Me.grpPreview.TabIndex = 2
        Me.grpPreview.TabStop = False
        Me.grpPreview.Text = "_preview"
        '
        'pnlPreview
        '
        Me.pnlPreview.BackgroundImage = My.Resources.Resources.notification_area_back
        Me.pnlPreview.Controls.Add(Me.picPreview)
        Me.pnlPreview.Location = New System.Drawing.Point(8, 16)
        Me.pnlPreview.Name = "pnlPreview"
        Me.pnlPreview.Size = New System.Drawing.Size(440, 30)
        Me.pnlPreview.TabIndex = 0
        '
        'picPreview
        '
        Me.picPreview.Dock = System.Windows.Forms.DockStyle.Right
        Me.picPreview.Image = My.Resources.Resources.notification_area
        Me.picPreview.Location = New System.Drawing.Point(355, 0)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(85, 30)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPreview.TabIndex = 2
        Me.picPreview.TabStop = False
        '
        'grpIcon
        '
        Me.grpIcon.Controls.Add(Me.lblFontSize)
        Me.grpIcon.Controls.Add(Me.lblDrawMode)
        Me.grpIcon.Controls.Add(Me.chkFontBold)
        Me.grpIcon.Controls.Add(Me.rdiTwoIco)
        Me.grpIcon.Controls.Add(Me.rdiOneIco)
        Me.grpIcon.Controls.Add(Me.cboDrawMode)
        Me.grpIcon.Controls.Add(Me.chkIconBackground)
        Me.grpIcon.Controls.Add(Me.lblIconText)
        Me.grpIcon.Controls.Add(Me.nudFontSize)
        Me.grpIcon.Controls.Add(Me.btnBackgroundColor)
        Me.grpIcon.Controls.Add(Me.btnTextColor)
        Me.grpIcon.Location = New System.Drawing.Point(8, 88)
        Me.grpIcon.Name = "grpIcon"
        Me.grpIcon.Size = New System.Drawing.Size(456, 104)
        Me.grpIcon.TabIndex = 1
        Me.grpIcon.TabStop = False
        Me.grpIcon.Text = "_icon"
        '
        'lblFontSize
        '
        Me.lblFontSize.AutoSize = True
        Me.lblFontSize.Location = New System.Drawing.Point(296, 56)
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Size = New System.Drawing.Size(31, 13)
        Me.lblFontSize.TabIndex = 8
        Me.lblFontSize.Text = "_size"
        '
        'lblDrawMode
        '
        Me.lblDrawMode.AutoSize = True
        Me.lblDrawMode.Location = New System.Drawing.Point(184, 56)
        Me.lblDrawMode.Name = "lblDrawMode"
        Me.lblDrawMode.Size = New System.Drawing.Size(62, 13)
        Me.lblDrawMode.TabIndex = 6
        Me.lblDrawMode.Text = "_drawmode"
        '
        'chkFontBold
        '
        Me.chkFontBold.Location = New System.Drawing.Point(368, 56)
        Me.chkFontBold.Name = "chkFontBold"
        Me.chkFontBold.Size = New System.Drawing.Size(80, 40)
        Me.chkFontBold.TabIndex = 10
        Me.chkFontBold.Text = "_bold"
        Me.chkFontBold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkFontBold.UseVisualStyleBackColor = True
        '
        'rdiTwoIco
        '
        Me.rdiTwoIco.AutoSize = True
        Me.rdiTwoIco.Location = New System.Drawing.Point(8, 32)
        Me.rdiTwoIco.Name = "rdiTwoIco"
        Me.rdiTwoIco.Size = New System.Drawing.Size(68, 17)
        Me.rdiTwoIco.TabIndex = 1
        Me.rdiTwoIco.Text = "_twoicon"
        '
        'rdiOneIco
        '
        Me.rdiOneIco.AutoSize = True
        Me.rdiOneIco.Location = New System.Drawing.Point(8, 16)
        Me.rdiOneIco.Name = "rdiOneIco"
        Me.rdiOneIco.Size = New System.Drawing.Size(69, 17)
        Me.rdiOneIco.TabIndex = 0
        Me.rdiOneIco.Text = "_oneicon"
        '
        'cboDrawMode
        '
        Me.cboDrawMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrawMode.Items.AddRange(New Object() {"Normal", "AntiAlias", "ClearType"})
        Me.cboDrawMode.Location = New System.Drawing.Point(184, 72)
        Me.cboDrawMode.Name = "cboDrawMode"
        Me.cboDrawMode.Size = New System.Drawing.Size(96, 21)
        Me.cboDrawMode.TabIndex = 7
        '
        'chkIconBackground
        '
        Me.chkIconBackground.AutoSize = True
        Me.chkIconBackground.Location = New System.Drawing.Point(96, 56)
        Me.chkIconBackground.Name = "chkIconBackground"
        Me.chkIconBackground.Size = New System.Drawing.Size(89, 17)
        Me.chkIconBackground.TabIndex = 4
        Me.chkIconBackground.Text = "_background"
        Me.chkIconBackground.UseVisualStyleBackColor = True
        '
        'lblIconText
        '
        Me.lblIconText.AutoSize = True
        Me.lblIconText.Location = New System.Drawing.Point(8, 56)
        Me.lblIconText.Name = "lblIconText"
        Me.lblIconText.Size = New System.Drawing.Size(30, 13)
        Me.lblIconText.TabIndex = 2
        Me.lblIconText.Text = "_text"
        '
        'nudFontSize
        '
        Me.nudFontSize.Location = New System.Drawing.Point(296, 72)
        Me.nudFontSize.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudFontSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(56, 20)
        Me.nudFontSize.TabIndex = 9
        Me.nudFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFontSize.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'btnBackgroundColor
        '
        Me.btnBackgroundColor.BackColor = System.Drawing.Color.White
        Me.btnBackgroundColor.Enabled = False
        Me.btnBackgroundColor.Location = New System.Drawing.Point(96, 72)
        Me.btnBackgroundColor.Name = "btnBackgroundColor"
        Me.btnBackgroundColor.Size = New System.Drawing.Size(75, 23)
        Me.btnBackgroundColor.TabIndex = 5
        Me.btnBackgroundColor.UseVisualStyleBackColor = False
        '
        'btnTextColor
        '
        Me.btnTextColor.BackColor = System.Drawing.Color.Black
        Me.btnTextColor.Location = New System.Drawing.Point(8, 72)
        Me.btnTextColor.Name = "btnTextColor"
        Me.btnTextColor.Size = New System.Drawing.Size(75, 23)
        Me.btnTextColor.TabIndex = 3
        Me.btnTextColor.UseVisualStyleBackColor = False
        '
        'grpDisplay
        '
        Me.grpDisplay.Controls.Add(Me.rdiDisplayType3)
        Me.grpDisplay.Controls.Add(Me.rdiDisplayType1)
        Me.grpDisplay.Controls.Add(Me.rdiDisplayType2)
        Me.grpDisplay.Location = New System.Drawing.Point(8, 8)
        Me.grpDisplay.Name = "grpDisplay"
        Me.grpDisplay.Size = New System.Drawing.Size(456, 72)
        Me.grpDisplay.TabIndex = 0
        Me.grpDisplay.TabStop = False
        Me.grpDisplay.Text = "_display"
        '
        'rdiDisplayType3
        '
        Me.rdiDisplayType3.AutoSize = True
        Me.rdiDisplayType3.Location = New System.Drawing.Point(8, 48)
        Me.rdiDisplayType3.Name = "rdiDisplayType3"
        Me.rdiDisplayType3.Size = New System.Drawing.Size(57, 17)
        Me.rdiDisplayType3.TabIndex = 2
        Me.rdiDisplayType3.Text = "_type3"
        '
        'rdiDisplayType1
        '
        Me.rdiDisplayType1.AutoSize = True
        Me.rdiDisplayType1.Location = New System.Drawing.Point(8, 16)
        Me.rdiDisplayType1.Name = "rdiDisplayType1"
        Me.rdiDisplayType1.Size = New System.Drawing.Size(57, 17)
        Me.rdiDisplayType1.TabIndex = 0
        Me.rdiDisplayType1.Text = "_type1"
        '
        'rdiDisplayType2
        '
        Me.rdiDisplayType2.AutoSize = True
        Me.rdiDisplayType2.Location = New System.Drawing.Point(8, 32)
        Me.rdiDisplayType2.Name = "rdiDisplayType2"
        Me.rdiDisplayType2.Size = New System.Drawing.Size(57, 17)
        Me.rdiDisplayType2.TabIndex = 1
        Me.rdiDisplayType2.Text = "_type2"
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.grpUpdate)
        Me.tabGeneral.Controls.Add(Me.grpStart)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(472, 270)
        Me.tabGeneral.TabIndex = 3
        Me.tabGeneral.Text = "_general"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'grpUpdate
        '
        Me.grpUpdate.Controls.Add(Me.nudUpdateInterval)
        Me.grpUpdate.Controls.Add(Me.chkStartUpdate)
        Me.grpUpdate.Controls.Add(Me.chkAutoUpdate)
        Me.grpUpdate.Location = New System.Drawing.Point(8, 72)
        Me.grpUpdate.Name = "grpUpdate"
        Me.grpUpdate.Size = New System.Drawing.Size(456, 40)
        Me.grpUpdate.TabIndex = 1
        Me.grpUpdate.TabStop = False
        Me.grpUpdate.Text = "_update"
        '
        'nudUpdateInterval
        '
        Me.nudUpdateInterval.Location = New System.Drawing.Point(304, 14)
        Me.nudUpdateInterval.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudUpdateInterval.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudUpdateInterval.Name = "nudUpdateInterval"
        Me.nudUpdateInterval.Size = New System.Drawing.Size(40, 20)
        Me.nudUpdateInterval.TabIndex = 2
        Me.nudUpdateInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudUpdateInterval.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'chkStartUpdate
        '
        Me.chkStartUpdate.AutoSize = True
        Me.chkStartUpdate.Location = New System.Drawing.Point(8, 16)
        Me.chkStartUpdate.Name = "chkStartUpdate"
        Me.chkStartUpdate.Size = New System.Drawing.Size(61, 17)
        Me.chkStartUpdate.TabIndex = 0
        Me.chkStartUpdate.Text = "_atstart"
        Me.chkStartUpdate.UseVisualStyleBackColor = True
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.Location = New System.Drawing.Point(232, 16)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(56, 17)
        Me.chkAutoUpdate.TabIndex = 1
        Me.chkAutoUpdate.Text = "_each"
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'grpStart
        '
        Me.grpStart.Controls.Add(Me.chkTray)
        Me.grpStart.Controls.Add(Me.chkStart)
        Me.grpStart.Location = New System.Drawing.Point(8, 8)
        Me.grpStart.Name = "grpStart"
        Me.grpStart.Size = New System.Drawing.Size(456, 56)
        Me.grpStart.TabIndex = 0
        Me.grpStart.TabStop = False
        Me.grpStart.Text = "_start"
        '
        'chkTray
        '
        Me.chkTray.AutoSize = True
        Me.chkTray.Location = New System.Drawing.Point(8, 32)
        Me.chkTray.Name = "chkTray"
        Me.chkTray.Size = New System.Drawing.Size(72, 17)
        Me.chkTray.TabIndex = 1
        Me.chkTray.Text = "_insystray"
        '
        'chkStart
        '
        Me.chkStart.AutoSize = True
        Me.chkStart.Location = New System.Drawing.Point(8, 16)
        Me.chkStart.Name = "chkStart"
        Me.chkStart.Size = New System.Drawing.Size(80, 17)
        Me.chkStart.TabIndex = 0
        Me.chkStart.Text = "_winstartup"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(336, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "_cancel"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(256, 312)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'tipSkinWebsite
        '
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(416, 312)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "_apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 345)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.grpCity.ResumeLayout(False)
        Me.grpCity.PerformLayout()
        Me.tabOptions.ResumeLayout(False)
        Me.tabWeather.ResumeLayout(False)
        Me.grpUnits.ResumeLayout(False)
        Me.grpUnits.PerformLayout()
        Me.grpAddress.ResumeLayout(False)
        Me.grpAddress.PerformLayout()
        Me.tabDesktop.ResumeLayout(False)
        Me.tabDesktop.PerformLayout()
        Me.pnlSkin.ResumeLayout(False)
        Me.pnlSkin.PerformLayout()
        Me.grpSkinVars.ResumeLayout(False)
        Me.grpSkinVars.PerformLayout()
        Me.grpSkinDrawMode.ResumeLayout(False)
        CType(Me.picSkinEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSkinPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIcons.ResumeLayout(False)
        Me.tabIcons.PerformLayout()
        Me.PanelIconSet.ResumeLayout(False)
        Me.PanelIconSet.PerformLayout()
        Me.grpIconSetPreview.ResumeLayout(False)
        CType(Me.picIconSet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSet4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSet5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSet6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIconSet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSystray.ResumeLayout(False)
        Me.grpPreview.ResumeLayout(False)
        Me.pnlPreview.ResumeLayout(False)
        Me.pnlPreview.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpIcon.ResumeLayout(False)
        Me.grpIcon.PerformLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisplay.ResumeLayout(False)
        Me.grpDisplay.PerformLayout()
        Me.tabGeneral.ResumeLayout(False)
        Me.grpUpdate.ResumeLayout(False)
        Me.grpUpdate.PerformLayout()
        CType(Me.nudUpdateInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStart.ResumeLayout(False)
        Me.grpStart.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpCity As System.Windows.Forms.GroupBox
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tabWeather As System.Windows.Forms.TabPage
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabSystray As System.Windows.Forms.TabPage
    Friend WithEvents grpPreview As System.Windows.Forms.GroupBox
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lblIconText As System.Windows.Forms.Label
    Friend WithEvents grpIcon As System.Windows.Forms.GroupBox
    Friend WithEvents rdiTwoIco As System.Windows.Forms.RadioButton
    Friend WithEvents rdiOneIco As System.Windows.Forms.RadioButton
    Friend WithEvents grpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents rdiDisplayType1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdiDisplayType2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents folderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents btnTextColor As System.Windows.Forms.Button
    Friend WithEvents grpStart As System.Windows.Forms.GroupBox
    Friend WithEvents chkTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkStart As System.Windows.Forms.CheckBox
    Friend WithEvents colorDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents chkIconBackground As System.Windows.Forms.CheckBox
    Friend WithEvents tabDesktop As System.Windows.Forms.TabPage
    Friend WithEvents chkSkin As System.Windows.Forms.CheckBox
    Friend WithEvents picSkinPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lstSkins As System.Windows.Forms.ListBox
    Friend WithEvents lblSkinAuthor As System.Windows.Forms.Label
    Friend WithEvents lblSkinDate As System.Windows.Forms.Label
    Friend WithEvents lblSkinName As System.Windows.Forms.Label
    Friend WithEvents txtCustomCity As System.Windows.Forms.TextBox
    Friend WithEvents chkSkinCustomCity As System.Windows.Forms.CheckBox
    Friend WithEvents lnkSkinWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents rdiDisplayType3 As System.Windows.Forms.RadioButton
    Friend WithEvents mskSkinVars As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tipSkinWebsite As System.Windows.Forms.ToolTip
    Friend WithEvents picSkinEmail As System.Windows.Forms.PictureBox
    Friend WithEvents tabIcons As System.Windows.Forms.TabPage
    Friend WithEvents lnkIconsets As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelIconSet As System.Windows.Forms.Panel
    Friend WithEvents lnkMissingFiles As System.Windows.Forms.LinkLabel
    Friend WithEvents btnIconSet As System.Windows.Forms.Button
    Friend WithEvents lblIconSet As System.Windows.Forms.Label
    Friend WithEvents txtIconSet As System.Windows.Forms.TextBox
    Friend WithEvents grpIconSetPreview As System.Windows.Forms.GroupBox
    Friend WithEvents picIconSet3 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSet1 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSet4 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSet5 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSet6 As System.Windows.Forms.PictureBox
    Friend WithEvents picIconSet2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkUseIconSet As System.Windows.Forms.CheckBox
    Friend WithEvents txtInformationURL As System.Windows.Forms.TextBox
    Friend WithEvents grpAddress As System.Windows.Forms.GroupBox
    Friend WithEvents txtCityCode As System.Windows.Forms.TextBox
    Friend WithEvents txtCityName As System.Windows.Forms.TextBox
    Friend WithEvents rdiCustom As System.Windows.Forms.RadioButton
    Friend WithEvents rdiList As System.Windows.Forms.RadioButton
    Friend WithEvents cboCitiesList As System.Windows.Forms.ComboBox
    Friend WithEvents btnCitySearch As System.Windows.Forms.Button
    Friend WithEvents txtSearchURL As System.Windows.Forms.TextBox
    Friend WithEvents lnkURL As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents lblSearchURL As System.Windows.Forms.Label
    Friend WithEvents lblInformationURL As System.Windows.Forms.Label
    Friend WithEvents btnInformationURLDefault As System.Windows.Forms.Button
    Friend WithEvents btnSearchURLDefault As System.Windows.Forms.Button
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lnkSkins As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlSkin As System.Windows.Forms.Panel
    Friend WithEvents grpSkinVars As System.Windows.Forms.GroupBox
    Friend WithEvents lstVars As System.Windows.Forms.ListBox
    Friend WithEvents pnlPreview As System.Windows.Forms.Panel
    Friend WithEvents cboDrawMode As System.Windows.Forms.ComboBox
    Friend WithEvents nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents lblDrawMode As System.Windows.Forms.Label
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents grpUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents nudUpdateInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkStartUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents grpUnits As System.Windows.Forms.GroupBox
    Friend WithEvents rdiMetric As System.Windows.Forms.RadioButton
    Friend WithEvents rdiImperial As System.Windows.Forms.RadioButton
    Friend WithEvents cboSkinDrawMode As System.Windows.Forms.ComboBox
    Friend WithEvents grpSkinDrawMode As System.Windows.Forms.GroupBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
End Class
