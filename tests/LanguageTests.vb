Public Class LanguageTests

    <Fact>
    Public Sub SetsMenusControlsVariablesAndWeatherTexts()
        UI.Run(Sub()
                   File.WriteAllLines("Languages/Test.lng", {"[menus]", "frmTest.mnuTop.mnuSub=Sub text // a comment", "[controls]", "frmTest.grpOuter.lblInner=Inner\nline",
                                                             "[variables]", "Greeting=Hello", "[weather]", "Sunny=Ensoleillé"})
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
                       Assert.Equal("Hello", Language.Item("GREETING"))
                       Assert.Equal("_missing", Language.Item("missing"))
                       Assert.Equal("Ensoleillé", Language.WeatherVar("sunny"))
                       Assert.Equal("Rain", Language.WeatherVar("Rain"))
                   End Using
               End Sub)
    End Sub

End Class
