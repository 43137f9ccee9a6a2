''' <summary>
''' Checks how add-ins are found and used, through the UI helpers that run each body on the
''' message-loop thread. The first test builds a throwaway folder, copies the sample add-in DLL and
''' a text file named as a DLL into it, and checks that FindPlugins lists only the real class. It
''' also checks that CreateInstance makes an IPlugin from that entry but gives Nothing for an
''' interface name. The second test uses the add-in the main window loaded, checking its tab in the
''' main, Options and About windows and that each weather update reaches it.
''' </summary>
Public Class AddInTests

    <Fact>
    Public Sub FindPluginsListsAddInsOnlyAndCreateInstanceRefusesWhatItCannotMake()
        UI.Run(Sub()
                   Dim Folder As String = Path.Combine(Path.GetTempPath(), "addins-" & Guid.NewGuid.ToString("N"))
                   Directory.CreateDirectory(Folder)
                   ' An empty folder gives Nothing, not an empty array.
                   Assert.Null(clsPluginServices.FindPlugins(Folder, "IPlugin"))
                   File.Copy("Plugins/SampleAddIn.dll", Path.Combine(Folder, "SampleAddIn.dll"))
                   ' A file named .dll that holds only text must be passed over without failing
                   ' the search, so Found below has exactly one entry.
                   File.WriteAllText(Path.Combine(Folder, "notes.dll"), "not an assembly")
                   Dim Found() As clsPluginServices.AvailablePlugin = clsPluginServices.FindPlugins(Folder, "IPlugin")
                   Assert.Equal("SampleAddIn.SampleAddIn", Assert.Single(Found).ClassName)
                   Assert.IsAssignableFrom(Of Plugins.IPlugin)(clsPluginServices.CreateInstance(Found(0)))
                   Dim Abstract As clsPluginServices.AvailablePlugin = Found(0)
                   ' Pointing the entry at the interface names a type that cannot be instantiated,
                   ' and CreateInstance must return Nothing for it.
                   Abstract.ClassName = "Plugins.IPlugin"
                   Assert.Null(clsPluginServices.CreateInstance(Abstract))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddInHasItsTabsAndSeesEachUpdate()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   ' Plugin is typed Object, so UpdateCount below is read late bound from the
                   ' sample add-in.
                   Dim Plugin As Object = Assert.Single(Main.PluginsList)
                   Assert.True(Main.tabMain.TabPages.ContainsKey("Sample add-in"))
                   Dim Before As Integer = Plugin.UpdateCount
                   Main.UpdateWeather()
                   Assert.Equal(Before + 1, Plugin.UpdateCount)

                   Assert.True(UI.OpenOptions().tabOptions.TabPages.ContainsKey("Sample add-in"))
                   Forms.frmOptions.Hide()

                   Dim About As New frmAbout
                   Try
                       About.Show()
                       Assert.True(About.tabPlugins.TabPages.ContainsKey("Sample add-in"))
                       ' The lists are private, so they are read by reflection; both must hold
                       ' three entries once the add-in is listed.
                       Dim Field = Function(Name As String) GetType(frmAbout).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(About)
                       Assert.Equal(3, Field("_sectionsList").Count)
                       Assert.Equal(3, Field("_namesList").Count)
                       ' Refresh paints the credits box at once, so it is drawn with the add-in's
                       ' entries inside the Try.
                       About.picCredits.Refresh()
                   Finally
                       ' Closing in Finally keeps a failed assertion from leaving the About window
                       ' open on the thread the later tests share.
                       About.Close()
                   End Try
               End Sub)
    End Sub

End Class
