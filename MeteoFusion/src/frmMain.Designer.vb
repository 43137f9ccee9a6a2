<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLanguages = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabCurrent = New System.Windows.Forms.TabPage
        Me.picWeather = New System.Windows.Forms.PictureBox
        Me.lblTemperature = New System.Windows.Forms.Label
        Me.lblWeatherType = New System.Windows.Forms.Label
        Me.lblLocalInfo = New System.Windows.Forms.Label
        Me.lstInfos = New System.Windows.Forms.ListView
        Me.colInfo = New System.Windows.Forms.ColumnHeader
        Me.colValue = New System.Windows.Forms.ColumnHeader
        Me.tabForecast = New System.Windows.Forms.TabPage
        Me.day1 = New Meteo_Fusion.usrDayControl
        Me.day2 = New Meteo_Fusion.usrDayControl
        Me.day3 = New Meteo_Fusion.usrDayControl
        Me.day4 = New Meteo_Fusion.usrDayControl
        Me.day5 = New Meteo_Fusion.usrDayControl
        Me.day6 = New Meteo_Fusion.usrDayControl
        Me.day7 = New Meteo_Fusion.usrDayControl
        Me.day8 = New Meteo_Fusion.usrDayControl
        Me.day9 = New Meteo_Fusion.usrDayControl
        Me.day10 = New Meteo_Fusion.usrDayControl
        Me.stsMain = New System.Windows.Forms.StatusStrip
        Me.lblThrobber = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.prgPlugin = New System.Windows.Forms.ToolStripProgressBar
        Me.lblPlugin = New System.Windows.Forms.ToolStripStatusLabel
        Me.timRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.timPlugins = New System.Windows.Forms.Timer(Me.components)
        Me.niTemperature = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.niApp = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabCurrent.SuspendLayout()
        Me.tabForecast.SuspendLayout()
        Me.stsMain.SuspendLayout()
        CType(Me.picWeather, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.mnuMain.Name = "mnuMain"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpdate, Me.mnuOptions, Me.mnuLanguages, Me.mnuFileSeparator, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "_file"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Image = Global.Meteo_Fusion.My.Resources.Resources.application_get
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuUpdate.Text = "_update"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = Global.Meteo_Fusion.My.Resources.Resources.settings
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Text = "_options"
        '
        'mnuLanguages
        '
        Me.mnuLanguages.Name = "mnuLanguages"
        Me.mnuLanguages.Text = "_languages"
        '
        'mnuFileSeparator
        '
        Me.mnuFileSeparator.Name = "mnuFileSeparator"
        '
        'mnuExit
        '
        Me.mnuExit.Image = Global.Meteo_Fusion.My.Resources.Resources.door_open
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "_exit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckUpdate, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "_help"
        '
        'mnuCheckUpdate
        '
        Me.mnuCheckUpdate.Image = Global.Meteo_Fusion.My.Resources.Resources.help
        Me.mnuCheckUpdate.Name = "mnuCheckUpdate"
        Me.mnuCheckUpdate.Text = "_checkupdate"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = Global.Meteo_Fusion.My.Resources.Resources.information
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "_about"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabCurrent)
        Me.tabMain.Controls.Add(Me.tabForecast)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Name = "tabMain"
        '
        'tabCurrent
        '
        Me.tabCurrent.Controls.Add(Me.picWeather)
        Me.tabCurrent.Controls.Add(Me.lblTemperature)
        Me.tabCurrent.Controls.Add(Me.lblWeatherType)
        Me.tabCurrent.Controls.Add(Me.lblLocalInfo)
        Me.tabCurrent.Controls.Add(Me.lstInfos)
        Me.tabCurrent.Name = "tabCurrent"
        Me.tabCurrent.Text = "_current"
        Me.tabCurrent.UseVisualStyleBackColor = True
        '
        'picWeather
        '
        Me.picWeather.Location = New System.Drawing.Point(8, 8)
        Me.picWeather.Name = "picWeather"
        Me.picWeather.Size = New System.Drawing.Size(96, 96)
        Me.picWeather.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWeather.TabStop = False
        '
        'lblTemperature
        '
        Me.lblTemperature.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblTemperature.Location = New System.Drawing.Point(112, 8)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.Size = New System.Drawing.Size(248, 40)
        '
        'lblWeatherType
        '
        Me.lblWeatherType.Location = New System.Drawing.Point(112, 52)
        Me.lblWeatherType.Name = "lblWeatherType"
        Me.lblWeatherType.Size = New System.Drawing.Size(248, 20)
        '
        'lblLocalInfo
        '
        Me.lblLocalInfo.Location = New System.Drawing.Point(112, 74)
        Me.lblLocalInfo.Name = "lblLocalInfo"
        Me.lblLocalInfo.Size = New System.Drawing.Size(248, 30)
        '
        'lstInfos
        '
        Me.lstInfos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colInfo, Me.colValue})
        Me.lstInfos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstInfos.Location = New System.Drawing.Point(8, 112)
        Me.lstInfos.Name = "lstInfos"
        Me.lstInfos.Size = New System.Drawing.Size(352, 220)
        Me.lstInfos.View = System.Windows.Forms.View.Details
        '
        'colInfo
        '
        Me.colInfo.Width = 170
        '
        'colValue
        '
        Me.colValue.Width = 170
        '
        'tabForecast
        '
        Me.tabForecast.Controls.AddRange(New System.Windows.Forms.Control() {Me.day1, Me.day2, Me.day3, Me.day4, Me.day5, Me.day6, Me.day7, Me.day8, Me.day9, Me.day10})
        Me.tabForecast.Name = "tabForecast"
        Me.tabForecast.Text = "_forecast"
        Me.tabForecast.UseVisualStyleBackColor = True
        '
        'day1..day10
        '
        Me.day1.Location = New System.Drawing.Point(4, 4)
        Me.day1.Name = "day1"
        Me.day2.Location = New System.Drawing.Point(4, 38)
        Me.day2.Name = "day2"
        Me.day3.Location = New System.Drawing.Point(4, 72)
        Me.day3.Name = "day3"
        Me.day4.Location = New System.Drawing.Point(4, 106)
        Me.day4.Name = "day4"
        Me.day5.Location = New System.Drawing.Point(4, 140)
        Me.day5.Name = "day5"
        Me.day6.Location = New System.Drawing.Point(4, 174)
        Me.day6.Name = "day6"
        Me.day7.Location = New System.Drawing.Point(4, 208)
        Me.day7.Name = "day7"
        Me.day8.Location = New System.Drawing.Point(4, 242)
        Me.day8.Name = "day8"
        Me.day9.Location = New System.Drawing.Point(4, 276)
        Me.day9.Name = "day9"
        Me.day10.Location = New System.Drawing.Point(4, 310)
        Me.day10.Name = "day10"
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblThrobber, Me.lblStatus, Me.prgPlugin, Me.lblPlugin})
        Me.stsMain.Name = "stsMain"
        '
        'lblThrobber
        '
        Me.lblThrobber.Image = Global.Meteo_Fusion.My.Resources.Resources.throbber_off
        Me.lblThrobber.Name = "lblThrobber"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Spring = True
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prgPlugin
        '
        Me.prgPlugin.Name = "prgPlugin"
        Me.prgPlugin.Visible = False
        '
        'lblPlugin
        '
        Me.lblPlugin.Name = "lblPlugin"
        Me.lblPlugin.Visible = False
        '
        'timRefresh
        '
        '
        'timPlugins
        '
        Me.timPlugins.Enabled = True
        Me.timPlugins.Interval = 500
        '
        'niTemperature
        '
        '
        'niApp
        '
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 420)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meteo Fusion"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabCurrent.ResumeLayout(False)
        Me.tabForecast.ResumeLayout(False)
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        CType(Me.picWeather, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLanguages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabCurrent As System.Windows.Forms.TabPage
    Friend WithEvents picWeather As System.Windows.Forms.PictureBox
    Friend WithEvents lblTemperature As System.Windows.Forms.Label
    Friend WithEvents lblWeatherType As System.Windows.Forms.Label
    Friend WithEvents lblLocalInfo As System.Windows.Forms.Label
    Friend WithEvents lstInfos As System.Windows.Forms.ListView
    Friend WithEvents colInfo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabForecast As System.Windows.Forms.TabPage
    Friend WithEvents day1 As Meteo_Fusion.usrDayControl
    Friend WithEvents day2 As Meteo_Fusion.usrDayControl
    Friend WithEvents day3 As Meteo_Fusion.usrDayControl
    Friend WithEvents day4 As Meteo_Fusion.usrDayControl
    Friend WithEvents day5 As Meteo_Fusion.usrDayControl
    Friend WithEvents day6 As Meteo_Fusion.usrDayControl
    Friend WithEvents day7 As Meteo_Fusion.usrDayControl
    Friend WithEvents day8 As Meteo_Fusion.usrDayControl
    Friend WithEvents day9 As Meteo_Fusion.usrDayControl
    Friend WithEvents day10 As Meteo_Fusion.usrDayControl
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents lblThrobber As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents prgPlugin As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblPlugin As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timRefresh As System.Windows.Forms.Timer
    Friend WithEvents timPlugins As System.Windows.Forms.Timer
    Friend WithEvents niTemperature As System.Windows.Forms.NotifyIcon
    Friend WithEvents niApp As System.Windows.Forms.NotifyIcon

End Class
