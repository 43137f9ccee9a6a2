''' <summary>
''' Runs the main window and drives each weather update. The first Load (Started makes any later
''' Load do nothing) upgrades settings when flagged, subscribes to clsWeather's shared OnError and
''' OnProgress events, and loads add-ins into PluginsList. It then calls _clsDraw.LoadConfig, builds
''' the language menu and starts timRefresh. UpdateWeather clears UpdateFailed, sets LocationID,
''' runs UpdateGeneralWeather and then reads the flag, which Weather_OnError sets for errors whose
''' sender is this Weather. On failure the add-ins get CancelUpdateInterface; otherwise the window,
''' tray icon, desktop window (clsDraw.Draw reads Weather and InfoValue) and add-ins are refreshed
''' in that order, while timPlugins polls the add-ins for progress.
''' </summary>
Public Class frmMain

    Public PluginsList As New List(Of Plugins.IPlugin)
    Public Weather As New clsWeather
    Private UpdateFailed As Boolean
    Private Started As Boolean
    Private StartShown As Boolean

#Region " Form "

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again when a change of ShowInTaskbar makes the window anew.
        If Started Then Exit Sub
        Started = True
        If My.Settings.SettingsCallUpgrade Then
            My.Settings.Upgrade()
            My.Settings.SettingsCallUpgrade = False
        End If

        AddHandler clsWeather.OnError, AddressOf Weather_OnError
        AddHandler clsWeather.OnProgress, AddressOf Weather_OnProgress
        LoadPlugins()

        niTemperature.ContextMenuStrip = frmPNG.ContextMenuStrip
        niApp.ContextMenuStrip = frmPNG.ContextMenuStrip
        niApp.Icon = Me.Icon
        niApp.Text = My.Application.Info.Title
        _clsDraw.LoadConfig()
        frmPNG.mnuShow.Checked = My.Settings.desktopActive

        If Not Language.LanguageExist(My.Settings.AppLanguage) Then My.Settings.AppLanguage = "English"
        For Each lng As String In IO.Directory.GetFiles(languagesDir, "*.lng")
            mnuLanguages.DropDownItems.Add(IO.Path.GetFileNameWithoutExtension(lng), Nothing, AddressOf mnuLanguage_Click)
        Next
        SetLanguage(My.Settings.AppLanguage)
        DisplayIcon()
        DrawIcon()

        timRefresh.Interval = My.Settings.WeatherUpdateInterval
        timRefresh.Enabled = True
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If StartShown Then Exit Sub
        StartShown = True
        If My.Settings.AppLaunchInTray Then Me.Hide()
        If My.Settings.WeatherUpdateAtStart Then UpdateWeather()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        niTemperature.Visible = False
        niApp.Visible = False
    End Sub

    Public Sub ShowMainWindow()
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

#End Region

#Region " Weather "

    Public Sub UpdateWeather()
        UpdateFailed = False
        lblThrobber.Image = My.Resources.throbber_on
        lblStatus.ForeColor = SystemColors.ControlText
        stsMain.Refresh()

        Weather.LocationID = My.Settings.WeatherCityCode
        Weather.UpdateGeneralWeather()
        lblThrobber.Image = My.Resources.throbber_off

        If UpdateFailed Then
            For Each Plugin As Plugins.IPlugin In PluginsList
                Plugin.CancelUpdateInterface()
            Next
            Exit Sub
        End If

        lblStatus.Text = Language.Item("lastupdate") & " " & Now.ToShortTimeString
        ShowWeather()
        DrawIcon()
        _clsDraw.Draw()
        For Each Plugin As Plugins.IPlugin In PluginsList
            Plugin.UpdateInterface()
        Next
    End Sub

    Private Sub Weather_OnError(ByVal sender As Object, ByVal e As Exception)
        If sender IsNot Weather Then Exit Sub
        UpdateFailed = True
        lblStatus.ForeColor = Color.Red
        lblStatus.Text = Language.Item("error") & " : " & e.Message
    End Sub

    Private Sub Weather_OnProgress(ByVal sender As Object, ByVal progressPercentage As Integer)
        If sender IsNot Weather Then Exit Sub
        lblStatus.Text = Language.Item("updating") & " (" & (progressPercentage + 1) & "/4)"
        stsMain.Refresh()
    End Sub

    ''' <summary>
    ''' The value of the information item n (1 to 8), named "v1".."v8" in the language files.
    ''' </summary>
    Public Function InfoValue(ByVal n As Integer) As String
        Select Case n
            Case 1 : Return Weather.FeelTemperature & "°" & Weather.ut
            Case 2 : Return Weather.Pressure & " " & Weather.up & " (" & Language.WeatherVar(Weather.PressureVariation) & ")"
            Case 3 : Return Weather.WindSpeed & " " & Weather.us & " " & Weather.WindDirection
            Case 4 : Return Weather.MoistureLevel
            Case 5 : Return Weather.Visibility & " " & Weather.ud
            Case 6 : Return Weather.UltravioletIndex & " (" & Language.WeatherVar(Weather.UltravioletLevel) & ")"
            Case 7 : Return Weather.Dew & "°" & Weather.ut
            Case 8 : Return Weather.LocalInfo
        End Select
        Return String.Empty
    End Function

    Public Sub ShowWeather()
        lblTemperature.Text = Weather.Temperature & "°" & Weather.ut
        lblWeatherType.Text = Language.WeatherVar(Weather.WeatherType)
        lblLocalInfo.Text = Weather.LocalInfo
        If My.Settings.IconsetActive Then picWeather.Image = New Bitmap(My.Settings.IconsetPath & Weather.ImageID & ".png")

        lstInfos.Items.Clear()
        For n As Integer = 1 To 8
            lstInfos.Items.Add(Language.Item("v" & n)).SubItems.Add(InfoValue(n))
        Next

        For d As Integer = 0 To 9
            CType(tabForecast.Controls("day" & (d + 1)), usrDayControl).ShowDay(Weather(d))
        Next
    End Sub

    Private Sub timRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timRefresh.Tick
        If My.Settings.WeatherUpdateActive Then UpdateWeather()
    End Sub

#End Region

#Region " Notification area "

    ''' <summary>
    ''' systrayDisplayType 0: main window in the taskbar and tray icon; 1: tray icon only; 2: no
    ''' tray icon, the program is reached through the desktop window's menu.
    ''' </summary>
    Public Sub DisplayIcon()
        Dim DisplayType As Integer = My.Settings.systrayDisplayType
        If Me.ShowInTaskbar <> (DisplayType = 0) Then Me.ShowInTaskbar = (DisplayType = 0)
        niTemperature.Visible = DisplayType < 2
        niApp.Visible = DisplayType < 2 AndAlso My.Settings.systrayTwoIco
    End Sub

    ''' <summary>
    ''' Draws the current temperature into the tray icon, as frmOptions.CreateIco draws its preview.
    ''' </summary>
    Public Sub DrawIcon()
        Dim bmp16px As New Bitmap(16, 16)
        Dim grpx As Graphics = Graphics.FromImage(bmp16px)

        Select Case My.Settings.systrayDrawMode
            Case 1
                grpx.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Case 2
                grpx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        End Select

        Dim rect As RectangleF = New RectangleF(-8, 0, 32, 16)
        If My.Settings.systrayBackgroundActive Then
            Using BackgroundBrush As New SolidBrush(My.Settings.systrayBackgroundColor)
                grpx.FillRectangle(BackgroundBrush, rect)
            End Using
        End If

        Dim sf As StringFormat = New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        Dim f As New Font("Tahoma", My.Settings.systrayFontSize, If(My.Settings.systrayBold, FontStyle.Bold, FontStyle.Regular))
        Dim TextBrush As New SolidBrush(My.Settings.systrayTextColor)
        grpx.DrawString(Weather.Temperature, f, TextBrush, rect, sf)

        sf.Dispose() : grpx.Dispose() : f.Dispose() : TextBrush.Dispose()

        niTemperature.Icon = Icon.FromHandle(bmp16px.GetHicon)
        Dim Tip As String = My.Application.Info.Title & " - " & Weather.Temperature & "°" & Weather.ut
        niTemperature.Text = If(Tip.Length > 63, Tip.Substring(0, 63), Tip)
    End Sub

    Private Sub ni_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles niTemperature.DoubleClick, niApp.DoubleClick
        ShowMainWindow()
    End Sub

#End Region

#Region " Add-ins "

    Private Sub LoadPlugins()
        Dim Found() As clsPluginServices.AvailablePlugin = clsPluginServices.FindPlugins(pluginsDir, "IPlugin")
        If Found Is Nothing Then Exit Sub
        For Each Available As clsPluginServices.AvailablePlugin In Found
            Dim Plugin As Plugins.IPlugin = TryCast(clsPluginServices.CreateInstance(Available), Plugins.IPlugin)
            If Plugin Is Nothing Then Continue For
            PluginsList.Add(Plugin)
            If Plugin.PlugType = Plugins.IPlugin.PluginType.NewTab AndAlso Plugin.PlugNewTab IsNot Nothing Then
                tabMain.TabPages.Add(PluginTab(Plugin, Plugin.PlugNewTab))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A tab page named after the add-in, holding one of its controls.
    ''' </summary>
    Public Shared Function PluginTab(ByVal Plugin As Plugins.IPlugin, ByVal Content As UserControl) As TabPage
        Dim Tab As New TabPage(Plugin.PlugName)
        Tab.Name = Plugin.PlugName
        Content.Dock = DockStyle.Fill
        Tab.Controls.Add(Content)
        Return Tab
    End Function

    Private Sub timPlugins_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timPlugins.Tick
        Dim Working As Plugins.IPlugin = PluginsList.Find(Function(p) p.PercentageReport AndAlso p.Percentage > 0 AndAlso p.Percentage < p.PercentageMax)
        prgPlugin.Visible = Working IsNot Nothing
        lblPlugin.Visible = Working IsNot Nothing
        If Working Is Nothing Then Exit Sub
        prgPlugin.Maximum = Working.PercentageMax
        prgPlugin.Value = Working.Percentage
        lblPlugin.Text = Working.PercentageText
    End Sub

#End Region

#Region " Menus "

    Private Sub SetLanguage(ByVal lng As String)
        My.Settings.AppLanguage = lng
        Language.SetAllLanguage(lng)
        For Each Item As ToolStripMenuItem In mnuLanguages.DropDownItems
            Item.Checked = (Item.Text = lng)
        Next
        If Weather(0) IsNot Nothing Then ShowWeather()
        _clsDraw.Draw()
    End Sub

    Private Sub mnuLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetLanguage(CType(sender, ToolStripMenuItem).Text)
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        UpdateWeather()
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        frmOptions.ShowDialog()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub mnuCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckUpdate.Click
        frmUpdate.Show()
        frmUpdate.Activate()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

#End Region

End Class
