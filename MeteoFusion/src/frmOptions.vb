Imports Microsoft.Win32

''' <summary>
''' Settings dialog that copies application settings, the per-user Run registry entry, skin files,
''' city lists and an icon-set folder into its controls on Load, and writes them back in Apply.
''' Apply runs from the Apply button or when the form closes with DialogResult OK, then refreshes
''' the main form's weather images, desktop skin and tray icons. lstSkinFiles holds skin file paths
''' at the same indexes as the lstSkins items, so Apply can turn the selected index into a path.
''' CheckMissingFiles sets MissingFilesCount, which Apply reads to refuse an incomplete icon set.
''' The other handlers enable dependent controls and invalidate picPreview, whose Paint handler
''' redraws the tray icon sample through CreateIco.
''' </summary>
Public Class frmOptions


    ''' <summary>
    ''' Opened on the current user's Run key in both Load and Apply, and closed after each use, so
    ''' no handle stays open between the two.
    ''' </summary>
    Dim RegKey As RegistryKey
    ''' <summary>
    ''' Number of expected icon files missing from the folder at the last CheckMissingFiles run;
    ''' Apply keeps the icon set off while it is above zero.
    ''' </summary>
    Dim MissingFilesCount As Integer
    ''' <summary>
    ''' Skin file paths at the same indexes as lstSkins items; index 0 is an empty string paired
    ''' with the "none" item, and that empty string is what Apply saves when no skin is chosen.
    ''' </summary>
    Public lstSkinFiles As New List(Of String)

#Region " Private Functions "

    ''' <summary>
    ''' Renders the sample tray text "21" on a 16x16 bitmap using the current draw mode, background,
    ''' colour, font size and bold controls; the caller owns the returned bitmap and
    ''' picPreview_Paint disposes it.
    ''' </summary>
    Private Function CreateIco() As Bitmap

        Dim bmp16px As New Bitmap(16, 16)
        Dim grpx As Graphics = Graphics.FromImage(bmp16px)

        ' Index 0 keeps the Graphics default hint, 1 selects antialiasing and 2 selects ClearType
        ' grid fitting, the same indexes Apply stores in systrayDrawMode.
        Select Case Me.cboDrawMode.SelectedIndex
            Case 1
                grpx.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Case 2
                grpx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        End Select

        ' The rectangle runs from x = -8 to 24, so its centre is x = 8, the bitmap's centre; text
        ' wider than 16 pixels stays centred and is clipped evenly on both sides, and the
        ' background fill covers the whole bitmap.
        Dim rect As RectangleF = New RectangleF(-8, 0, 32, 16)
        If Me.chkIconBackground.Checked = True Then
            Using BackgroundBrush As New SolidBrush(Me.btnBackgroundColor.BackColor)
                grpx.FillRectangle(BackgroundBrush, rect)
            End Using
        End If

        Dim sf As StringFormat = New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' The font size comes from nudFontSize as a Decimal, so it is converted to Single for the
        ' Font constructor.
        Dim f As New Font("Tahoma", CSng(Me.nudFontSize.Value), If(Me.chkFontBold.Checked, FontStyle.Bold, FontStyle.Regular))
        Dim TextBrush As New SolidBrush(Me.btnTextColor.BackColor)
        grpx.DrawString("21", f, TextBrush, rect, sf)

        ' Every GDI object made here is released except the bitmap, which is returned to the
        ' caller.
        sf.Dispose() : grpx.Dispose() : f.Dispose() : TextBrush.Dispose()

        Return bmp16px

    End Function

#End Region

#Region " Form "

    ''' <summary>
    ''' Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs first so the translated texts are in place before the update checkbox label is
        ' measured below.
        Language.SetFormLanguage(My.Settings.AppLanguage, Me.Name)

        ' **********************************************
        ' UPDATE CHECKBOX
        Dim optionupdchk As String = Me.chkAutoUpdate.Text
        Dim optionupdtxtlen As Integer

        ' The translated label may hold a "-" marking where the interval box sits: the dash
        ' becomes sixteen spaces of gap, and only the text before it is measured; for example, a
        ' prefix 120 pixels wide puts nudUpdateInterval at 248 + 120 = 368.
        Dim gfx As Graphics = Me.CreateGraphics
        If optionupdchk.Contains("-") Then
            Me.chkAutoUpdate.Text = optionupdchk.Replace("-", "                ")
            optionupdtxtlen = CInt(gfx.MeasureString(optionupdchk.Split("-"c)(0), Me.Font).Width)
        Else
            optionupdtxtlen = CInt(gfx.MeasureString(optionupdchk, Me.Font).Width)
        End If
        Me.nudUpdateInterval.Left = 248 + optionupdtxtlen

        gfx.Dispose()
        ' **********************************************


        ' **********************************************
        ' WEATHER


        Me.txtInformationURL.Text = My.Settings.WeatherURLInfo
        Me.txtSearchURL.Text = My.Settings.WeatherURLSearch

        ' Ville
        If My.Settings.WeatherUseCitiesList Then
            ' Checking either radio button raises rdi_List_Custom_CheckedChanged, which enables
            ' the controls for that city mode.
            Me.rdiList.Checked = True
        Else
            Me.rdiCustom.Checked = True
        End If

        ' Each file name in citiesDir becomes one choice; cboCitiesList_SelectedIndexChanged reads
        ' the chosen file into CityCode.
        Me.cboCitiesList.Items.Clear()
        If IO.Directory.Exists(citiesDir) Then
            For Each filename As String In IO.Directory.GetFiles(citiesDir)
                Me.cboCitiesList.Items.Add(IO.Path.GetFileName(filename))
            Next
        End If
        ' Selecting the saved list raises SelectedIndexChanged, which fills cboCity, so this must
        ' come before cboCity.Text is restored on the next line.
        Me.cboCitiesList.SelectedItem = My.Settings.WeatherCitiesList
        Me.cboCity.Text = My.Settings.WeatherListSelectedCity
        Me.txtCityName.Text = My.Settings.WeatherCustomCityName
        Me.txtCityCode.Text = My.Settings.WeatherCustomCityCode


        ' Unité
        Select Case My.Settings.WeatherUnits
            ' Only "i" and "m" are recognised; any other stored value leaves both unit radios as
            ' designed.
            Case "i"
                Me.rdiImperial.Checked = True
            Case "m"
                Me.rdiMetric.Checked = True
        End Select

        ' **********************************************


        ' **********************************************
        ' DESKTOP

        ' Liste des thèmes
        Me.lstSkinFiles.Clear()
        ' The empty placeholder keeps lstSkinFiles aligned with lstSkins, whose item 0 is the
        ' "none" text added next.
        Me.lstSkinFiles.Add(String.Empty)
        Me.lstSkins.Items.Clear()
        Me.lstSkins.Items.Add(Language.Item("none"))


        Me.chkSkin.Checked = My.Settings.desktopActive

        If IO.Directory.Exists(skinsDir) Then

            For Each SkinPath As String In IO.Directory.GetFiles(skinsDir)

                ' The extension check is case-insensitive because the path is upper-cased first.
                If SkinPath.ToUpper.EndsWith(".MFS") Then

                    Dim fs As System.IO.FileStream = Nothing
                    Try

                        ' A skin file is a sequence of serialized objects; only the first two, a
                        ' version string and the skin name, are needed for the list.
                        fs = New System.IO.FileStream(SkinPath, System.IO.FileMode.Open)
                        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                        bf.Binder = New clsDraw.SkinBinder

                        Dim skinVer As String = bf.Deserialize(fs).ToString
                        ' Only the first character of the version is parsed: "0.9" gives 0 and the
                        ' file is skipped, "1.2" gives 1 and it is listed; a non-digit first
                        ' character makes CInt throw, which the Catch below also turns into a
                        ' skip.
                        If CInt(skinVer.Substring(0, 1)) < 1 Then fs.Close() : Continue For '  SI VERSION DU THEME TROP VIEILLE

                        Dim skinName As String = bf.Deserialize(fs).ToString

                        fs.Close()

                        ' Path and name are added together, only after both reads succeed, so the
                        ' two lists keep matching indexes.
                        Me.lstSkinFiles.Add(SkinPath)
                        Me.lstSkins.Items.Add(skinName)

                    Catch ex As Exception
                        ' Any unreadable or malformed file is skipped without a message.
                        If fs IsNot Nothing Then fs.Close()
                    End Try

                End If

            Next

        End If

        ' IndexOf gives -1 when the saved path is no longer listed, and the next line falls back
        ' to "none"; an empty saved path matches the placeholder at index 0.
        Me.lstSkins.SelectedIndex = Me.lstSkinFiles.IndexOf(My.Settings.desktopFile)
        If Me.lstSkins.SelectedIndex < 0 Then Me.lstSkins.SelectedIndex = 0


        ' The stored integer is used directly as an index, so it must lie within the combo's item
        ' range.
        Me.cboSkinDrawMode.SelectedIndex = My.Settings.desktopDrawMode

        ' Infos
        Me.mskSkinVars.Text = My.Settings.desktopInfoItemsList

        Me.lstVars.Items.Clear()
        ' Item i describes info variable i; a double-click on lstVars appends that digit to
        ' mskSkinVars.
        For i As Integer = 1 To 8
            Me.lstVars.Items.Add(i & " = " & Language.Item("v" & i))
        Next

        ' Customiser la ville
        Me.chkSkinCustomCity.Checked = My.Settings.desktopCustomCityActive
        Me.txtCustomCity.Text = My.Settings.desktopCustomCity

        ' **********************************************


        ' **********************************************
        ' ICONS

        Me.chkUseIconSet.Checked = My.Settings.IconsetActive
        ' GetFullPath turns a relative saved path into an absolute one; changing the text raises
        ' txtIconSet_TextChanged, which runs CheckMissingFiles.
        Me.txtIconSet.Text = IO.Path.GetFullPath(My.Settings.IconsetPath)

        ' **********************************************


        ' **********************************************
        ' MENU

        ' Affichage
        Select Case My.Settings.systrayDisplayType
            ' Values 0, 1 and 2 map to the three display radios, the same mapping Apply writes
            ' back; checking the third one forces the skin checkbox on through
            ' rdiDisplayType3_CheckedChanged.
            Case 0
                Me.rdiDisplayType1.Checked = True
            Case 1
                Me.rdiDisplayType2.Checked = True
            Case 2
                Me.rdiDisplayType3.Checked = True
        End Select


        ' Options d'affichage
        If My.Settings.systrayTwoIco = True Then Me.rdiTwoIco.Checked = True Else Me.rdiOneIco.Checked = True
        ' The colour buttons store their colour in BackColor, which CreateIco and Apply read back.
        Me.btnTextColor.BackColor = My.Settings.systrayTextColor
        Me.chkIconBackground.Checked = My.Settings.systrayBackgroundActive
        Me.btnBackgroundColor.BackColor = My.Settings.systrayBackgroundColor

        ' Setting the index raises cboDrawMode_SelectedIndexChanged, which repaints the preview.
        Me.cboDrawMode.SelectedIndex = My.Settings.systrayDrawMode
        Me.nudFontSize.Value = My.Settings.systrayFontSize
        Me.chkFontBold.Checked = My.Settings.systrayBold


        ' **********************************************


        ' **********************************************
        ' GENERAL

        RegKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

        ' Autostart shows as on only when the Run value under the product name exactly equals the
        ' quoted executable path written by Apply; a value pointing at another path leaves it
        ' unchecked.
        If RegKey.GetValue(Application.ProductName) IsNot Nothing Then
            If RegKey.GetValue(Application.ProductName).Equals(String.Concat(Chr(34), Application.ExecutablePath, Chr(34))) Then
                chkStart.Checked = True
            End If
        End If
        RegKey.Close()

        Me.chkTray.Checked = My.Settings.AppLaunchInTray


        Me.chkStartUpdate.Checked = My.Settings.WeatherUpdateAtStart
        Me.chkAutoUpdate.Checked = My.Settings.WeatherUpdateActive
        ' The interval is stored in milliseconds; integer division turns 1,800,000 into 30
        ' minutes, and Apply multiplies by 60000 again.
        Me.nudUpdateInterval.Value = My.Settings.WeatherUpdateInterval \ 60000

        ' **********************************************

        Me.folderDlg.Description = Language.Item("chooseiconset")
        ' The preview and missing-file count are only refreshed here when the folder exists.
        If IO.Directory.Exists(Me.txtIconSet.Text) Then CheckMissingFiles()

        ' Un onglet par extension
        For Each Plugin As Plugins.IPlugin In frmMain.PluginsList
            ' A plugin tab is added only for plugins that expose a configuration and only when no
            ' page with the plugin name as its key is already present, so loading the form again
            ' adds no duplicate tabs.
            If Plugin.PlugConfig IsNot Nothing AndAlso Not Me.tabOptions.TabPages.ContainsKey(Plugin.PlugName) Then Me.tabOptions.TabPages.Add(frmMain.PluginTab(Plugin, Plugin.PlugConfig))
        Next

    End Sub

    ''' <summary>
    ''' Form Closing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing with any other result discards unapplied changes; anything already saved by the
        ' Apply button stays.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.Apply()
        End If
    End Sub

#End Region

#Region " Public Functions "

    ''' <summary>
    ''' Each plugin saves its own configuration first; then every control value goes back into
    ''' My.Settings, the Run key is updated, and the main form's images, desktop skin, timer and
    ''' tray icons are refreshed from the new settings.
    ''' </summary>
    Public Sub Apply()

        For I As Integer = 0 To frmMain.PluginsList.Count - 1
            frmMain.PluginsList(I).UpdateConfig()
        Next

        ' **********************************************
        ' WEATHER

        My.Settings.WeatherURLInfo = Me.txtInformationURL.Text
        My.Settings.WeatherURLSearch = Me.txtSearchURL.Text
        My.Settings.WeatherUseCitiesList = Me.rdiList.Checked
        My.Settings.WeatherCitiesList = Me.cboCitiesList.Text
        My.Settings.WeatherListSelectedCity = Me.cboCity.Text
        My.Settings.WeatherCustomCityName = Me.txtCityName.Text
        My.Settings.WeatherCustomCityCode = Me.txtCityCode.Text

        ' If neither radio is checked, WeatherUnits keeps its previous value.
        If Me.rdiImperial.Checked = True Then My.Settings.WeatherUnits = "i"
        If Me.rdiMetric.Checked = True Then My.Settings.WeatherUnits = "m"

        If My.Settings.WeatherUseCitiesList Then
            ' In list mode, the code is looked up by city name in the CityCode dictionary filled
            ' from the chosen list file; an empty city name keeps the previous code.
            If Me.cboCity.Text <> String.Empty Then My.Settings.WeatherCityCode = CityCode(Me.cboCity.Text)
        Else
            My.Settings.WeatherCityCode = Me.txtCityCode.Text
        End If

        ' **********************************************


        ' **********************************************
        ' DESKTOP

        My.Settings.desktopActive = Me.chkSkin.Checked
        ' The selected list index picks the matching path; index 0 stores the empty string meaning
        ' no skin.
        My.Settings.desktopFile = Me.lstSkinFiles(Me.lstSkins.SelectedIndex)
        My.Settings.desktopDrawMode = Me.cboSkinDrawMode.SelectedIndex
        ' The mask's "-" literals and spaces are stripped, so "1-2-5" is saved as "125".
        My.Settings.desktopInfoItemsList = Me.mskSkinVars.Text.Replace("-", "").Replace(" ", "")
        My.Settings.desktopCustomCityActive = Me.chkSkinCustomCity.Checked
        My.Settings.desktopCustomCity = Me.txtCustomCity.Text

        ' **********************************************


        ' **********************************************
        ' ICONS

        If Me.chkUseIconSet.Checked = True AndAlso MissingFilesCount > 0 Then

            ' With files missing, the box is cleared and neither IconsetActive nor IconsetPath is
            ' written, so the previous icon settings remain in force.
            Me.chkUseIconSet.Checked = False

        Else

            ' The trailing "/" lets IconsetPath be joined directly to a file name such as ImageID
            ' & ".png" in the images step below.
            If Not Me.txtIconSet.Text.EndsWith("/") Then Me.txtIconSet.AppendText("/")
            My.Settings.IconsetActive = Me.chkUseIconSet.Checked
            My.Settings.IconsetPath = Me.txtIconSet.Text

        End If

        ' **********************************************


        ' **********************************************
        ' MENU

        ' Affichage
        If Me.rdiDisplayType1.Checked Then
            ' If no display radio is checked, the stored display type is left unchanged.
            My.Settings.systrayDisplayType = 0
        ElseIf Me.rdiDisplayType2.Checked Then
            My.Settings.systrayDisplayType = 1
        ElseIf Me.rdiDisplayType3.Checked Then
            My.Settings.systrayDisplayType = 2
        End If


        ' Options d'affichage
        My.Settings.systrayTwoIco = Me.rdiTwoIco.Checked
        My.Settings.systrayTextColor = Me.btnTextColor.BackColor
        My.Settings.systrayBackgroundActive = Me.chkIconBackground.Checked
        My.Settings.systrayBackgroundColor = Me.btnBackgroundColor.BackColor
        My.Settings.systrayDrawMode = Me.cboDrawMode.SelectedIndex
        My.Settings.systrayFontSize = CInt(Me.nudFontSize.Value)
        My.Settings.systrayBold = Me.chkFontBold.Checked

        ' **********************************************


        ' **********************************************
        ' GENERAL

        If Me.chkStart.Checked Then
            RegKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' Writes the same quoted executable path that Load compares against.
            RegKey.SetValue(Application.ProductName, String.Concat(Chr(34), Application.ExecutablePath, Chr(34)))
            RegKey.Close()
        Else
            RegKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' The value is deleted only when present, because DeleteValue is called with
            ' throwOnMissingValue set to True.
            If Not RegKey.GetValue(Application.ProductName) Is Nothing Then
                RegKey.DeleteValue(Application.ProductName, True)
            End If
            RegKey.Close()
        End If

        My.Settings.AppLaunchInTray = Me.chkTray.Checked
        My.Settings.WeatherUpdateAtStart = Me.chkStartUpdate.Checked
        My.Settings.WeatherUpdateActive = Me.chkAutoUpdate.Checked
        ' Minutes back to milliseconds: 30 becomes 1,800,000.
        My.Settings.WeatherUpdateInterval = CInt(Me.nudUpdateInterval.Value * 60000)

        ' **********************************************


        ' **********************************************
        ' IMAGES
        If My.Settings.IconsetActive Then

            ' The images are reloaded only when the current weather has an image id.
            If frmMain.Weather.ImageID <> String.Empty Then

                frmMain.picWeather.Image = New Bitmap(My.Settings.IconsetPath & frmMain.Weather.ImageID & ".png")

                ' The ten forecast days map to controls "day1" to "day10", hence d + 1, each icon
                ' drawn at 32x32.
                For d As Integer = 0 To 9

                    If frmMain.Weather(d) IsNot Nothing Then
                        ' On rends l'image + petite & on met a jour
                        CType(frmMain.tabForecast.Controls("day" & (d + 1)), usrDayControl).picDay.Image = _clsDraw.IconsetImage(frmMain.Weather(d).ImageID, 32, 32)
                    End If

                Next

            End If

        Else

            ' With the icon set off, the current image and all ten day images are cleared.
            frmMain.picWeather.Image = Nothing

            For d As Integer = 0 To 9
                CType(frmMain.tabForecast.Controls("day" & (d + 1)), usrDayControl).picDay.Image = Nothing
            Next

        End If
        ' **********************************************
        

        ' **********************************************
        ' DESKTOP

        If My.Settings.desktopActive Then
            ' Draw runs in both cases; only the active case reloads the skin configuration first.
            frmPNG.mnuShow.Checked = True
            _clsDraw.LoadConfig()
            _clsDraw.Draw()
        Else
            frmPNG.mnuShow.Checked = False
            _clsDraw.Draw()
        End If
        ' **********************************************

        frmMain.timRefresh.Interval = My.Settings.WeatherUpdateInterval
        ' Runs after the timer interval has been updated, redisplaying and redrawing the tray
        ' icons from the new settings.
        frmMain.DisplayIcon()
        frmMain.DrawIcon()

    End Sub

#End Region

#Region " Buttons "

    ''' <summary>
    ''' Applies the changes while keeping the dialog open.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Me.Apply()
    End Sub

    ''' <summary>
    ''' One handler serves both colour buttons; the clicked button's BackColor seeds the dialog and
    ''' receives the chosen colour.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackgroundColor.Click, btnTextColor.Click
        Me.colorDlg.Color = CType(sender, Button).BackColor
        Me.colorDlg.ShowDialog()
        CType(sender, Button).BackColor = colorDlg.Color
        Me.picPreview.Invalidate()
    End Sub

    Private Sub btnCitySearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCitySearch.Click
        frmCitySearch.ShowDialog()
    End Sub

    Private Sub btnIconSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIconSet.Click
        ' The current text is resolved to an absolute path and preselected in the dialog only when
        ' that folder exists.
        Dim folderrep As String = IO.Path.GetFullPath(Me.txtIconSet.Text)
        If IO.Directory.Exists(folderrep) Then Me.folderDlg.SelectedPath = folderrep
        Me.folderDlg.ShowDialog()
        ' An empty selection leaves the text unchanged; a new path raises TextChanged and re-runs
        ' CheckMissingFiles.
        If Me.folderDlg.SelectedPath = vbNullString Then Exit Sub
        Me.txtIconSet.Text = Me.folderDlg.SelectedPath
    End Sub

    ''' <summary>
    ''' Restores the default weather information endpoint in the text box; it is saved only by
    ''' Apply.
    ''' </summary>
    Private Sub btnInformationURLDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInformationURLDefault.Click
        Me.txtInformationURL.Text = "http://xml.weather.com/weather/local/"
    End Sub

    ''' <summary>
    ''' Restores the default city search endpoint in the text box; it is saved only by Apply.
    ''' </summary>
    Private Sub btnSearchURLDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchURLDefault.Click
        Me.txtSearchURL.Text = "http://xml.weather.com/search/search?where="
    End Sub

#End Region

#Region " Combo "

    ''' <summary>
    ''' Replaces CityCode with the chosen list file's contents: each line containing ";" gives a key
    ''' from the text before the first ";" and a code from the next field, so "Springfield;ABC123"
    ''' maps "Springfield" to "ABC123"; lines without ";" are ignored, and a repeated name makes
    ''' Dictionary.Add throw.
    ''' </summary>
    Private Sub cboCitiesList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCitiesList.SelectedIndexChanged

        Dim FilePath As String = citiesDir & Me.cboCitiesList.Text

        If IO.File.Exists(FilePath) Then

            CityCode = New Dictionary(Of String, String)

            Dim separator As Char = ";"c

            Using sr As New IO.StreamReader(FilePath, System.Text.Encoding.Default, True)

                Dim s As String
                While sr.EndOfStream = False

                    s = sr.ReadLine
                    If s.IndexOf(separator) > -1 Then
                        CityCode.Add(s.Split(separator)(0), s.Split(separator)(1))
                    End If

                End While

            End Using

            ' cboCity is refilled only when the file exists; otherwise it keeps its previous
            ' items.
            Me.cboCity.Items.Clear()

            For Each key As String In CityCode.Keys
                cboCity.Items.Add(key)
            Next

        End If

    End Sub

    Private Sub cboCity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCity.SelectedIndexChanged
        ' Shows the code of the selected city, taken from the dictionary the list file filled.
        Me.txtCity.Text = CityCode(Me.cboCity.Text)
    End Sub

    Private Sub cboDrawMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDrawMode.SelectedIndexChanged
        ' Repaints the preview so the new text rendering hint is visible.
        Me.picPreview.Invalidate()
    End Sub

#End Region

#Region " Functions "

    ''' <summary>
    ''' Expects 49 files, 0.png to 47.png plus na.png, in the icon folder; each absent file name is
    ''' listed in frmMissingIcons and counted, the link label and six preview boxes are updated, and
    ''' the count is stored for Apply.
    ''' </summary>
    Private Sub CheckMissingFiles()

        frmMissingIcons.lstMissingIcons.Items.Clear()

        Dim MissingFiles As Integer

        For i As Integer = 0 To 47
            If IO.File.Exists(Me.txtIconSet.Text & "/" & i & ".png") = False Then
                frmMissingIcons.lstMissingIcons.Items.Add(IO.Path.GetFileName(Me.txtIconSet.Text & "/" & i & ".png"))
                MissingFiles += 1
            End If
        Next
        If IO.File.Exists(Me.txtIconSet.Text & "/na.png") = False Then
            frmMissingIcons.lstMissingIcons.Items.Add(IO.Path.GetFileName(Me.txtIconSet.Text & "/na.png"))
            MissingFiles += 1
        End If

        ' Select Case stops at the first match, so zero hides the link, exactly one uses the
        ' singular text, and the last case only handles two or more.
        Select Case MissingFiles
            Case Is < 1
                lnkMissingFiles.Visible = False
            Case 1
                lnkMissingFiles.Visible = True
                lnkMissingFiles.Text = MissingFiles & " " & Language.Item("missingfile")
            Case Is >= 1
                lnkMissingFiles.Visible = True
                lnkMissingFiles.Text = MissingFiles & " " & Language.Item("missingfiles")
        End Select

        Dim preview_fichier As String = String.Empty

        ' The six preview boxes, picIconSet1 to picIconSet6, show 0, 10, 20, 30 and 40.png and
        ' na.png.
        For i As Integer = 0 To 5

            Select Case i
                Case 0
                    preview_fichier = "/0.png"
                Case 1
                    preview_fichier = "/10.png"
                Case 2
                    preview_fichier = "/20.png"
                Case 3
                    preview_fichier = "/30.png"
                Case 4
                    preview_fichier = "/40.png"
                Case 5
                    preview_fichier = "/na.png"
            End Select

            If IO.File.Exists(Me.txtIconSet.Text & preview_fichier) Then

                CType(Me.grpIconSetPreview.Controls("picIconSet" & (i + 1)), PictureBox).SizeMode = PictureBoxSizeMode.Zoom
                CType(Me.grpIconSetPreview.Controls("picIconSet" & (i + 1)), PictureBox).Image = Image.FromFile(Me.txtIconSet.Text & preview_fichier)

            Else

                ' An absent preview file shows the PictureBox's own ErrorImage, centred instead of
                ' zoomed.
                CType(Me.grpIconSetPreview.Controls("picIconSet" & (i + 1)), PictureBox).SizeMode = PictureBoxSizeMode.CenterImage
                CType(Me.grpIconSetPreview.Controls("picIconSet" & (i + 1)), PictureBox).Image = CType(Me.grpIconSetPreview.Controls("picIconSet" & (i + 1)), PictureBox).ErrorImage

            End If

        Next

        ' Stored only at the end, after the previews are set; Apply and the missing-files link
        ' read this value.
        MissingFilesCount = MissingFiles

    End Sub

#End Region

#Region " Checkbox "

    Private Sub chkFontBold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFontBold.CheckedChanged
        ' The checkbox's own font shows the bold state, and the preview is repainted.
        Me.chkFontBold.Font = New Font(Me.Font, If(Me.chkFontBold.Checked, FontStyle.Bold, FontStyle.Regular))
        Me.picPreview.Invalidate()
    End Sub

    Private Sub chkIconBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIconBackground.CheckedChanged
        ' The background colour button is usable only while the icon background is on.
        Me.btnBackgroundColor.Enabled = Me.chkIconBackground.Checked
        Me.picPreview.Invalidate()
    End Sub

    Private Sub chkSkin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSkin.CheckedChanged
        Me.pnlSkin.Enabled = Me.chkSkin.Checked
    End Sub

    Private Sub chkSkinCustomCity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSkinCustomCity.CheckedChanged
        Me.txtCustomCity.Enabled = Me.chkSkinCustomCity.Checked
        ' Enabling the custom city box also moves focus to it for typing.
        Me.txtCustomCity.Select()
    End Sub

    Private Sub chkUseIconSet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseIconSet.CheckedChanged
        ' The icon set panel is usable only while the icon set option is checked.
        Me.PanelIconSet.Enabled = Me.chkUseIconSet.Checked
    End Sub

    Private Sub chkAutoUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoUpdate.CheckedChanged
        ' The interval box is usable only while automatic updates are on.
        Me.nudUpdateInterval.Enabled = Me.chkAutoUpdate.Checked
    End Sub

#End Region

#Region " Link "

    Private Sub lnkIconsets_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkIconsets.LinkClicked
        ' Opens the icon set download page in the default browser.
        Process.Start("http://www.skinportal.example/redirect.php?page=mf_icons")
    End Sub

    Private Sub lnkMissingFiles_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMissingFiles.LinkClicked
        ' The window shows the list filled by CheckMissingFiles, with the stored count in its
        ' title and the folder path below.
        frmMissingIcons.Text = MissingFilesCount & " " & Language.Item("missingfiles")
        frmMissingIcons.txtFolder.Text = Me.txtIconSet.Text
        frmMissingIcons.ShowDialog()
    End Sub

    Private Sub lstVars_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVars.DoubleClick
        ' The selected zero-based index i appends the digit i + 1, matching the "i = " labels
        ' built in Load.
        If Me.lstVars.SelectedItems.Count > 0 Then Me.mskSkinVars.AppendText(CStr(Me.lstVars.SelectedIndex + 1))
    End Sub

    Private Sub lnkSkins_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSkins.LinkClicked
        ' Opens the skin download page in the default browser.
        Process.Start("http://www.skinportal.example/redirect.php?page=mf_skins")
    End Sub

    Private Sub lnkSkinWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSkinWebsite.LinkClicked
        Process.Start(Me.lnkSkinWebsite.Tag.ToString)
    End Sub

    Private Sub lnkURL_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkURL.LinkClicked
        ' Opens the weather service's home page in the default browser.
        Process.Start("http://www.weather.com/")
    End Sub

#End Region

#Region " List "

    ''' <summary>
    ''' Item 0 clears the details; any other item reopens its file and reads, in file order, the
    ''' version, name, date, author, website, a preview flag and, if that flag is true, a bitmap.
    ''' </summary>
    Private Sub lstSkins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkins.SelectedIndexChanged

        If Me.lstSkins.SelectedIndex = 0 Then

            Me.picSkinPreview.Image = Nothing
            Me.lblSkinName.Text = String.Empty
            Me.lblSkinDate.Text = String.Empty
            Me.lblSkinAuthor.Text = String.Empty
            Me.lnkSkinWebsite.Text = String.Empty
            Me.picSkinEmail.Visible = False

        Else

            Dim fs As System.IO.FileStream = Nothing

            Try

                fs = New System.IO.FileStream(Me.lstSkinFiles.Item(Me.lstSkins.SelectedIndex), IO.FileMode.Open)
                Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                bf.Binder = New clsDraw.SkinBinder

                ' The version is read only to move the stream past it to the name.
                bf.Deserialize(fs).ToString()

                Me.lblSkinName.Text = Language.Item("name") & " : " & bf.Deserialize(fs).ToString
                Me.lblSkinDate.Text = Language.Item("date") & " : " & bf.Deserialize(fs).ToString

                Dim skinauthor As String = bf.Deserialize(fs).ToString
                ' The author field is split at commas: "author,mail" shows "author" on the label,
                ' and "mail" goes into the e-mail icon's Tag and tooltip.
                Me.lblSkinAuthor.Text = Language.Item("author") & " : " & skinauthor.Split(","c)(0)
                If skinauthor.Split(","c).Length > 1 Then
                    Me.picSkinEmail.Tag = skinauthor.Split(","c)(1)
                    Me.tipSkinWebsite.SetToolTip(Me.picSkinEmail, Me.picSkinEmail.Tag.ToString)
                    ' The e-mail icon sits just right of the author label, at its top edge.
                    Me.picSkinEmail.Location = New Point(Me.lblSkinAuthor.Left + Me.lblSkinAuthor.Width, Me.lblSkinAuthor.Top)
                    Me.picSkinEmail.Visible = True
                Else
                    Me.picSkinEmail.Visible = False
                End If

                Dim skinwebsite As String = bf.Deserialize(fs).ToString
                ' In Visual Basic an empty string compares equal to vbNullString, so an empty
                ' website clears the link text.
                If skinwebsite = vbNullString Then

                    Me.lnkSkinWebsite.Text = String.Empty

                Else


                    Me.lnkSkinWebsite.Tag = "http://" & skinwebsite

                    Using grp As Graphics = Me.CreateGraphics
                        If grp.MeasureString("http://" & skinwebsite, Me.Font).Width >= 160 Then
                            Me.lnkSkinWebsite.Text = "http://" & skinwebsite.Remove(17) & "..."
                            Me.tipSkinWebsite.SetToolTip(Me.lnkSkinWebsite, "http://" & skinwebsite)
                        Else
                            Me.lnkSkinWebsite.Text = "http://" & skinwebsite
                            Me.tipSkinWebsite.SetToolTip(Me.lnkSkinWebsite, String.Empty)
                        End If
                    End Using
                End If


                Me.picSkinPreview.Image = Nothing

                ' The Boolean flag says whether a preview bitmap follows in the stream.
                If CBool(bf.Deserialize(fs)) Then
                    Me.picSkinPreview.Image = CType(bf.Deserialize(fs), Bitmap)
                End If

                fs.Close()

            Catch ex As Exception
                ' A failed read closes the file and clears every detail field, the same as
                ' selecting "none".
                If fs IsNot Nothing Then fs.Close()
                Me.picSkinPreview.Image = Nothing
                Me.lblSkinName.Text = String.Empty
                Me.lblSkinDate.Text = String.Empty
                Me.lblSkinAuthor.Text = String.Empty
                Me.lnkSkinWebsite.Text = String.Empty
                Me.picSkinEmail.Visible = False
            End Try

        End If

    End Sub

#End Region

#Region " NumericUpDown "

    Private Sub nudFontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFontSize.ValueChanged
        Me.picPreview.Invalidate()
    End Sub

#End Region

#Region " Picturebox "

    ''' <summary>
    ''' Draws over the background set by rdiTwoIco_CheckedChanged: in two-icon mode the main form
    ''' icon sits at (21, 7) and the sample at (41, 7), otherwise the sample alone at (23, 7); the
    ''' bitmap is disposed after painting.
    ''' </summary>
    Private Sub picPreview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPreview.Paint
        Using Ico As Bitmap = CreateIco()
            If Me.rdiTwoIco.Checked Then
                e.Graphics.DrawIcon(frmMain.Icon, New Rectangle(21, 7, 16, 16))
                e.Graphics.DrawImage(Ico, New Point(41, 7))
            Else
                e.Graphics.DrawImage(Ico, New Point(23, 7))
            End If
        End Using
    End Sub

    Private Sub picSkinEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSkinEmail.Click
        ' Opens a new mail to the address read from the skin's author field.
        Process.Start("mailto:" & Me.picSkinEmail.Tag.ToString)
    End Sub

    Private Sub picSkinPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSkinPreview.Paint
        ' Width - 1 and Height - 1 keep the right and bottom edges of the one-pixel border inside
        ' the control.
        e.Graphics.DrawRectangle(SystemPens.ControlDark, New Rectangle(0, 0, Me.picSkinPreview.Width - 1, Me.picSkinPreview.Height - 1))
    End Sub

#End Region

#Region " Radio "

    Private Sub rdiTwoIco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiTwoIco.CheckedChanged
        ' Changing Image repaints picPreview, so its Paint handler redraws the sample over the new
        ' background.
        If Me.rdiTwoIco.Checked Then Me.picPreview.Image = My.Resources.notification_area_2 Else Me.picPreview.Image = My.Resources.notification_area
    End Sub

    Private Sub rdiDisplayType3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdiDisplayType3.CheckedChanged
        ' The third display type needs the desktop skin, so it forces the checkbox on and locks
        ' it; leaving that type restores the saved desktopActive value, not the last click.
        If Me.rdiDisplayType3.Checked Then
            Me.chkSkin.Checked = True
            Me.chkSkin.Enabled = False
        Else
            Me.chkSkin.Checked = My.Settings.desktopActive
            Me.chkSkin.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both radios; the layout applied depends on which button raised the event,
    ''' not on its Checked value.
    ''' </summary>
    Private Sub rdi_List_Custom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiList.CheckedChanged, rdiCustom.CheckedChanged
        Select Case CType(sender, RadioButton).Name
            Case Me.rdiList.Name
                Me.cboCitiesList.Enabled = True
                Me.cboCity.Enabled = True
                Me.txtCityCode.Enabled = False
                Me.txtCityName.Enabled = False
                Me.btnCitySearch.Enabled = False
            Case Me.rdiCustom.Name
                Me.cboCitiesList.Enabled = False
                Me.cboCity.Enabled = False
                Me.txtCityCode.Enabled = True
                Me.txtCityName.Enabled = True
                Me.btnCitySearch.Enabled = True
        End Select
    End Sub

#End Region

#Region " Textbox "

    Private Sub txtIconSet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIconSet.TextChanged
        ' Every change to the text, including each keystroke, checks the folder again.
        CheckMissingFiles()
    End Sub

#End Region

End Class
