''' <summary>
''' Checks clsLanguage against a small .lng file written on the spot, then against the program's own
''' windows. The file has menus, controls, variables and weather sections. The test form copies the
''' dotted paths in it, from the form's name through a nested menu item or container. The second
''' test checks that opening Options and About leaves the texts already set on the main window
''' alone.
''' </summary>
Public Class LanguageTests

    <Fact>
    Public Sub SetsMenusControlsVariablesAndWeatherTexts()
        UI.Run(Sub()
                   ' Keys are dotted paths from the form down, text from " //" on is dropped, and
                   ' \n becomes a new line. A variables line with no equals sign must be passed
                   ' over without failing the load.
                   File.WriteAllLines("Languages/Test.lng", {"[menus]", "frmTest.mnuTop.mnuSub=Sub text // a comment", "[controls]", "frmTest.grpOuter.lblInner=Inner\nline",
                                                             "[variables]", "A line with no equals sign", "Greeting=Hello", "[weather]", "Sunny=Ensoleillé"})
                   Using Test As New Form With {.Name = "frmTest"}
                       Dim Menu As New MenuStrip, Top As New ToolStripMenuItem With {.Name = "mnuTop"}, SubItem As New ToolStripMenuItem With {.Name = "mnuSub"}
                       Top.DropDownItems.Add(SubItem)
                       Menu.Items.Add(Top)
                       Test.Controls.Add(Menu)
                       Test.MainMenuStrip = Menu
                       Dim Outer As New GroupBox With {.Name = "grpOuter"}, Inner As New Label With {.Name = "lblInner"}
                       Outer.Controls.Add(Inner)
                       Test.Controls.Add(Outer)
                       Test.Show()

                       Dim Language As New clsLanguage
                       Language.SetAllLanguage("Test")

                       Assert.Equal("Sub text", SubItem.Text)
                       Assert.Equal("Inner" & Environment.NewLine & "line", Inner.Text)
                       ' Lookups ignore case, so GREETING finds Greeting.
                       Assert.Equal("Hello", Language.Item("GREETING"))
                       ' An unknown key comes back as an underscore plus the key, the
                       ' designer-text mark that LanguageFilesTests looks for.
                       Assert.Equal("_missing", Language.Item("missing"))
                       Assert.Equal("Ensoleillé", Language.WeatherVar("sunny"))
                       ' A weather term with no entry comes back unchanged.
                       Assert.Equal("Rain", Language.WeatherVar("Rain"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAWindowLeavesTheOtherWindowsTexts()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Main.UpdateWeather()
                   Dim Days As String = Main.day1.lnkDay.Text
                   ' The day link starts with the translated name of the first forecast day.
                   Assert.StartsWith(Language.WeatherVar(Main.Weather(0).DayName), Days)
                   Forms.frmOptions.Hide()
                   UI.Answer(AddressOf Main.mnuOptions.PerformClick, Sub(Dialog) UI.CloseOptions(DialogResult.Cancel))
                   UI.Answer(AddressOf Main.mnuAbout.PerformClick, Sub(Dialog) Dialog.Close())
                   ' Opening and closing both dialogs must leave the day link text as it was.
                   Assert.Equal(Days, Main.day1.lnkDay.Text)
               End Sub)
    End Sub

End Class
