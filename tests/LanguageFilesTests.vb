''' <summary>
''' Checks that the shipped language files leave no control or menu item showing designer text,
''' which starts with an underscore. The test opens the main, Options, About, city search and
''' missing-icons windows. It then switches language twice through the main menu, and after each
''' switch scans every window's control tree and menus with Untranslated.
''' </summary>
Public Class LanguageFilesTests

    ''' <summary>
    ''' Recurses into every child control, so menus attached to children are found when the
    ''' recursion reaches them.
    ''' </summary>
    Private Shared Function Untranslated(ByVal Parent As Control) As IEnumerable(Of String)
        Dim Found As New List(Of String)
        For Each Child As Control In Parent.Controls
            If Child.Text.StartsWith("_") Then Found.Add(Child.Name)
            Found.AddRange(Untranslated(Child))
        Next
        ' Menus works as a queue. Each item taken from the front adds its drop-down items to the
        ' back, so submenus at any depth are checked.
        Dim Menus As New List(Of ToolStripItem)
        If TypeOf Parent Is Form AndAlso CType(Parent, Form).MainMenuStrip IsNot Nothing Then Menus.AddRange(CType(Parent, Form).MainMenuStrip.Items.Cast(Of ToolStripItem))
        If Parent.ContextMenuStrip IsNot Nothing Then Menus.AddRange(Parent.ContextMenuStrip.Items.Cast(Of ToolStripItem))
        While Menus.Count > 0
            Dim Item As ToolStripItem = Menus(0)
            Menus.RemoveAt(0)
            ' The Nothing check keeps items without text from throwing on StartsWith.
            If Item.Text IsNot Nothing AndAlso Item.Text.StartsWith("_") Then Found.Add(Item.Name)
            If TypeOf Item Is ToolStripMenuItem Then Menus.AddRange(CType(Item, ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem))
        End While
        Return Found
    End Function

    <Fact>
    Public Sub ShippedFilesLeaveNoDesignerTextAndTheMenuSwitchesLanguage()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Main.UpdateWeather()
                   Dim Opened As Form() = {Main, UI.OpenOptions(), New frmAbout, New frmCitySearch, New frmMissingIcons}
                   For Each Opening As Form In Opened
                       Opening.Show()
                   Next
                   For Each Name As String In {"French", "English"}
                       ' The menu item whose text is the language name is clicked, as a user would
                       ' do.
                       CType(Main.mnuLanguages.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = Name), ToolStripMenuItem).PerformClick()
                       Assert.Equal(Name, Settings.AppLanguage)
                       For Each Opening As Form In Opened
                           Assert.Empty(Untranslated(Opening))
                       Next
                       Assert.Equal(If(Name = "French", "&Fichier", "&File"), Main.mnuFile.Text)
                       ' Cloudy is the weather UpdateWeather loaded, so the weather label must be
                       ' translated again on each switch too.
                       Assert.Equal(If(Name = "French", "Nuageux", "Cloudy"), Main.lblWeatherType.Text)
                       Forms.frmPNG.Show()
                       Assert.Empty(Untranslated(Forms.frmPNG))
                   Next
                   ' Options is hidden rather than closed, as the program keeps a single Options
                   ' window; the windows made here are closed.
                   Opened(1).Hide()
                   For Each Opening As Form In Opened.Skip(2)
                       Opening.Close()
                   Next
               End Sub)
    End Sub

End Class
