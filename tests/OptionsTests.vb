''' <summary>
''' Drives frmOptions one tab at a time through UI.OpenOptions, which gives a fresh, shown window
''' each time. It checks what Apply, or closing with OK or Cancel, writes to Settings, the registry
''' and the main window. The settings object lasts through the whole run, since UI.Run resets it
''' only once. Tests therefore set back what they change.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub WeatherTabTakesTheCityCodeFromTheListAndTheUnits()
        UI.Run(Sub()
                   Dim Options As frmOptions = UI.OpenOptions()
                   ' Choosing the List option and a country file fills cboCity, and picking a city
                   ' puts its code in txtCity.
                   Options.rdiList.Checked = True
                   Options.cboCitiesList.SelectedItem = "France.txt"
                   Options.cboCity.SelectedItem = "Lyon"
                   Assert.Equal("FRXX0055", Options.txtCity.Text)
                   Options.rdiImperial.Checked = True
                   Options.Apply()
                   Assert.Equal("FRXX0055", Settings.WeatherCityCode)
                   Assert.Equal("i", Settings.WeatherUnits)
                   ' Puts back the city and units UI.Run set, so later tests fetch the same
                   ' weather.
                   Settings.WeatherCityCode = "FRXX0076"
                   Settings.WeatherUnits = "m"
               End Sub)
    End Sub

    <Fact>
    Public Sub CitySearchListsMatchesAndSelectFillsTheCustomCity()
        UI.Run(Sub()
                   ' Setting the default instance to Nothing makes the next use of it create a new
                   ' window, which Using then disposes.
                   Forms.frmCitySearch = Nothing
                   Dim Options As frmOptions = UI.OpenOptions()
                   Using Search As frmCitySearch = Forms.frmCitySearch
                       Search.Show()
                       Search.txtCity.Text = "mar"
                       Search.btnSearch.PerformClick()
                       ' btnSearch is enabled again once the search has finished. WaitFor pumps
                       ' messages meanwhile for up to ten seconds.
                       UI.WaitFor(Function() Search.btnSearch.Enabled)
                       Assert.Equal({"Marseille, France = FRXX0059"}, Search.lstResults.Items.Cast(Of String).ToArray)
                       Search.lstResults.SelectedIndex = 0
                       ' A result reads "name, country = code", and Select splits it into the code
                       ' and name fields of Options.
                       Search.btnSelect.PerformClick()
                       Assert.Equal("FRXX0059", Options.txtCityCode.Text)
                       Assert.Equal("Marseille, France", Options.txtCityName.Text)

                       ' A query with no match must leave the list empty, with no earlier results
                       ' left in it.
                       Search.txtCity.Text = "zzz"
                       Search.btnSearch.PerformClick()
                       UI.WaitFor(Function() Search.btnSearch.Enabled)
                       Assert.Empty(Search.lstResults.Items)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DesktopTabListsSkinsWithTheirHeader()
        UI.Run(Sub()
                   ' A header only: version, name, date, author and website, then a cleared flag.
                   UI.WriteSkin("Skins/listed.mfs", "1.0", "Listed skin", "2026-12-15", "Someone,someone@example.org", "skins.example", False)
                   Dim Options As frmOptions = UI.OpenOptions()
                   Dim Index As Integer = Options.lstSkins.Items.Cast(Of String).ToList.IndexOf("Listed skin")
                   ' The index must be above 0, so this skin is not the list's first entry.
                   Assert.True(Index > 0)
                   Options.lstSkins.SelectedIndex = Index
                   Assert.EndsWith(": Someone", Options.lblSkinAuthor.Text)
                   Assert.Equal("someone@example.org", Options.picSkinEmail.Tag)
                   Assert.Equal("http://skins.example", Options.lnkSkinWebsite.Text)
                   Options.Apply()
                   ' Apply stores the chosen skin's relative path.
                   Assert.Equal("Skins/listed.mfs", Settings.desktopFile)

                   ' A skin holds strings, flags, numbers, pictures, places, sizes, colours and fonts only.
                   UI.WriteSkin("Skins/unlisted.mfs", New Version(1, 0), "Unlisted skin", "2026-12-15", "", "", False)
                   ' Here the date is a Version rather than a string; the skin is still listed,
                   ' but its date label must not show the Version's text.
                   UI.WriteSkin("Skins/dated.mfs", "1.0", "Dated skin", New Version(2026, 12), "", "", False)
                   Options = UI.OpenOptions()
                   ' A header whose version is not a string keeps the skin out of the list.
                   Assert.DoesNotContain("Unlisted skin", Options.lstSkins.Items.Cast(Of String))
                   Options.lstSkins.SelectedIndex = Options.lstSkins.Items.Cast(Of String).ToList.IndexOf("Dated skin")
                   Assert.DoesNotContain("2026.12", Options.lblSkinDate.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub IconsTabCountsMissingFilesAndKeepsTheOldSet()
        UI.Run(Sub()
                   Dim Folder As String = Path.Combine(Path.GetTempPath(), "icons-" & Guid.NewGuid.ToString("N"))
                   Directory.CreateDirectory(Folder)
                   ' Only icons 0 to 45 are copied, so the three names shown below are missing
                   ' from the folder.
                   For Each Name As String In Enumerable.Range(0, 46).Select(Function(i) i.ToString)
                       File.Copy("Icons/Kapsules/" & Name & ".png", Path.Combine(Folder, Name & ".png"))
                   Next
                   Dim Options As frmOptions = UI.OpenOptions()
                   Options.chkUseIconSet.Checked = True
                   Options.txtIconSet.Text = Folder
                   ' The link must start with the count and carry translated text with no designer
                   ' mark.
                   Assert.StartsWith("3 ", Options.lnkMissingFiles.Text)
                   Assert.DoesNotContain(" _", Options.lnkMissingFiles.Text)
                   Assert.Equal({"46.png", "47.png", "na.png"}, Forms.frmMissingIcons.lstMissingIcons.Items.Cast(Of String).ToArray)
                   Dim Title As String = Nothing
                   ' OnLinkClicked is protected, so it is called by reflection to raise
                   ' LinkClicked as a click would. Answer then gets the missing-icons dialog it
                   ' shows.
                   UI.Answer(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Options.lnkMissingFiles, {New LinkLabelLinkClickedEventArgs(Options.lnkMissingFiles.Links(0))}),
                             Sub(Dialog)
                                 Title = Dialog.Text
                                 Dialog.Close()
                             End Sub)
                   Assert.Equal("3 " & Language.Item("missingfiles"), Title)
                   Assert.DoesNotContain(" _", Title)
                   ' Apply does not keep a set with missing files: the checkbox is cleared and the
                   ' temporary folder is not stored.
                   Options.Apply()
                   Assert.False(Options.chkUseIconSet.Checked)
                   Assert.DoesNotContain("icons-", Settings.IconsetPath)
               End Sub)
    End Sub

    <Fact>
    Public Sub GeneralTabWritesAndRemovesTheRunKey()
        UI.Run(Sub()
                   Dim Options As frmOptions = UI.OpenOptions()
                   Options.chkStart.Checked = True
                   Options.Apply()
                   ' The startup entry lives under the current user's Run key, named after the
                   ' product, holding the quoted executable path.
                   Dim Run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                   Assert.Equal(Chr(34) & Application.ExecutablePath & Chr(34), Run.GetValue(Application.ProductName))
                   Options.chkStart.Checked = False
                   Options.Apply()
                   Run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                   ' Unchecking and applying removes the value again.
                   Assert.Null(Run.GetValue(Application.ProductName))
               End Sub)
    End Sub

    <Fact>
    Public Sub OkAppliesAtOnceAndCancelKeepsTheOldSettings()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Dim Options As frmOptions = UI.OpenOptions()
                   Options.nudUpdateInterval.Value = 5
                   ' Cancel drops the change, so the interval stays at 1800000 ms, which is 30
                   ' minutes.
                   UI.CloseOptions(DialogResult.Cancel)
                   Assert.Equal(1800000, Settings.WeatherUpdateInterval)

                   Options = UI.OpenOptions()
                   Options.nudUpdateInterval.Value = 5
                   Options.rdiDisplayType2.Checked = True
                   UI.CloseOptions(DialogResult.OK)
                   ' OK applies at once: 5 minutes become 300000 ms, in both the setting and the
                   ' refresh timer.
                   Assert.Equal(300000, Settings.WeatherUpdateInterval)
                   Assert.Equal(300000, Main.timRefresh.Interval)
                   ' Display type 2 takes the main window out of the taskbar.
                   Assert.False(Main.ShowInTaskbar)
                   ' Puts back the defaults and redisplays, so later tests start with the window
                   ' in the taskbar.
                   Settings.systrayDisplayType = 0
                   Settings.WeatherUpdateInterval = 1800000
                   Main.DisplayIcon()
               End Sub)
    End Sub

End Class
