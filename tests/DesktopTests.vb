''' <summary>
''' Tests the desktop skin window. Skin files written by UI.WriteSkin are loaded by
''' _clsDraw.LoadConfig and drawn by _clsDraw.Draw into frmPNG's background bitmap. Drawn reads that
''' bitmap back, and Count samples it pixel by pixel. Skins that end early, hold a value of another
''' type or do not exist give the default layout, with the weather icon at 8,8. The desktop menu is
''' checked against the main window's own commands. ResizeImage is checked on its own as a
''' fit-inside-the-box calculation.
''' </summary>
Public Class DesktopTests

    ''' <summary>
    ''' Read afresh at each use, so each assertion sees what the last Draw left.
    ''' </summary>
    Private Shared Function Drawn() As Bitmap
        Return CType(Forms.frmPNG.BackgroundImage, Bitmap)
    End Function

    ''' <summary>
    ''' Counts the pixels inside Area for which Match holds. Right and Bottom are exclusive, so a
    ''' 130 by 40 rectangle visits 5200 pixels.
    ''' </summary>
    Private Shared Function Count(ByVal Picture As Bitmap, ByVal Area As Rectangle, ByVal Match As Func(Of Color, Boolean)) As Integer
        Dim n As Integer
        For x As Integer = Area.Left To Area.Right - 1
            For y As Integer = Area.Top To Area.Bottom - 1
                If Match(Picture.GetPixel(x, y)) Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub SkinFileIsDrawnWhereItPutsEachPart()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Main.UpdateWeather()
                   Dim Background As New Bitmap(200, 100)
                   Using g As Graphics = Graphics.FromImage(Background)
                       g.Clear(Color.Red)
                   End Using
                   ' The values follow the read order: version, name, date, author, website, then
                   ' one flag per part, each set flag followed by that part's data. The background
                   ' is a red 200 by 100 picture at 0,0. The icon sits at 4,4, 32 by 32. One part
                   ' is switched off. The temperature is bold Tahoma 20 at 60,10 in a 130 by 40
                   ' box, with white and black colours. Four more parts are switched off.
                   UI.WriteSkin("Skins/red.mfs", "1.0", "Red", "2026-12-15", "Someone,someone@example.org", "skins.example/red",
                                True, Background, CType(New Point(0, 0), Point?), CType(New Size(200, 100), Size?),
                                True, CType(New Point(4, 4), Point?), CType(New Size(32, 32), Size?),
                                False,
                                True, CType(New Point(60, 10), Point?), CType(New Size(130, 40), Size?), New Font("Tahoma", 20, FontStyle.Bold), CInt(ContentAlignment.MiddleLeft), CType(Color.White, Color?), CByte(255), CType(Color.Black, Color?),
                                False, False, False, False)
                   Settings.desktopActive = True
                   Settings.desktopFile = "Skins/red.mfs"
                   _clsDraw.LoadConfig()
                   ' Checking mnuShow is what makes frmPNG visible, as the toggle at the end of
                   ' the test shows.
                   Forms.frmPNG.mnuShow.Checked = True
                   _clsDraw.Draw()

                   Assert.True(Forms.frmPNG.Visible)
                   Assert.Equal(New Size(200, 100), Drawn.Size)
                   ' Pixel 20,80 lies outside both the icon box and the text box, so it must show
                   ' the red background.
                   Assert.Equal(Color.Red.ToArgb, Drawn.GetPixel(20, 80).ToArgb)
                   Assert.InRange(Count(Drawn, New Rectangle(60, 10, 130, 40), Function(c) c.ToArgb = Color.White.ToArgb), 20, 4000)
                   ' R and G both below 100 rule out the red background (255,0,0), so at least 5
                   ' dark pixels must be drawn in the text box.
                   Assert.InRange(Count(Drawn, New Rectangle(60, 10, 130, 40), Function(c) c.R < 100 AndAlso c.G < 100), 5, 4000)
                   ' Rows 60 to 99 lie below the icon and the text box, so no white may be drawn
                   ' there.
                   Assert.Equal(0, Count(Drawn, New Rectangle(0, 60, 200, 40), Function(c) c.ToArgb = Color.White.ToArgb))

                   Forms.frmPNG.mnuShow.Checked = False
                   Assert.False(Forms.frmPNG.Visible)
                   Forms.frmPNG.mnuShow.Checked = True
                   Assert.True(Forms.frmPNG.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SkinThatBreaksOffEarlyOrHoldsOtherTypesGivesTheDefaultLayout()
        UI.Run(Sub()
                   UI.MainWindow()
                   ' The values stop after the icon's flag and position, before its size, so
                   ' LoadConfig reaches the end of the file partway through a part.
                   UI.WriteSkin("Skins/short.mfs", "1.0", "Short", "", "", "", False, True, CType(New Point(7, 9), Point?))
                   Settings.desktopFile = "Skins/short.mfs"
                   _clsDraw.LoadConfig()
                   ' The 7,9 in the file is not kept, and the default 8,8 is used.
                   Assert.Equal(New Point(8, 8), _clsDraw.WeatherIconPosition)
                   ' Draw must still show the window after a load that broke off.
                   _clsDraw.Draw()
                   Assert.True(Forms.frmPNG.Visible)

                   ' The version here is a Version object rather than a string, so the header does
                   ' not hold the expected type, and again the default position results.
                   UI.WriteSkin("Skins/other.mfs", New Version(1, 0), "Other", "", "", "", False, True, CType(New Point(7, 9), Point?), CType(New Size(32, 32), Size?),
                                False, False, False, False, False, False)
                   Settings.desktopFile = "Skins/other.mfs"
                   _clsDraw.LoadConfig()
                   Assert.Equal(New Point(8, 8), _clsDraw.WeatherIconPosition)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutSkinFileTheDefaultLayoutIsDrawn()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Main.UpdateWeather()
                   ' No skin of that name is written, so LoadConfig has no file to read.
                   Settings.desktopFile = "Skins/none.mfs"
                   _clsDraw.LoadConfig()
                   _clsDraw.Draw()
                   Assert.Equal(New Point(8, 8), _clsDraw.WeatherIconPosition)
                   ' More than 20 white pixels in the default temperature box show the temperature
                   ' from UpdateWeather was drawn.
                   Assert.True(Count(Drawn, New Rectangle(_clsDraw.TemperaturePosition, _clsDraw.TemperatureSize), Function(c) c.ToArgb = Color.White.ToArgb) > 20)
               End Sub)
    End Sub

    <Fact>
    Public Sub DesktopMenuDoesWhatTheMainWindowsItemsDo()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Dim Plugin As Object = Assert.Single(Main.PluginsList)
                   Dim Before As Integer = Plugin.UpdateCount
                   ' The desktop Update item must reach the add-in exactly as the main window's
                   ' update does.
                   Forms.frmPNG.mnuUpdate.PerformClick()
                   Assert.Equal(Before + 1, Plugin.UpdateCount)

                   Dim Shown As New List(Of String)
                   ' Answer picks a visible modal form, and ShowDialog fails on a form that is
                   ' already shown, so the default Options window is hidden before the click.
                   Forms.frmOptions.Hide()
                   UI.Answer(AddressOf Forms.frmPNG.mnuOptions.PerformClick, Sub(Dialog)
                                                                                  Shown.Add(Dialog.Name)
                                                                                  UI.CloseOptions(DialogResult.Cancel)
                                                                              End Sub)
                   ' Two rounds check that About opens again, still with the add-in tab, after its
                   ' OK button closed it.
                   For Each Time As Integer In {1, 2}
                       UI.Answer(AddressOf Forms.frmPNG.mnuAbout.PerformClick, Sub(Dialog)
                                                                                    Shown.Add(Dialog.Name & " " & CType(Dialog, frmAbout).tabPlugins.TabPages.ContainsKey("Sample add-in"))
                                                                                    CType(Dialog, frmAbout).btnOK.PerformClick()
                                                                                End Sub)
                   Next
                   ' The order records that each click showed its own dialog and nothing else in
                   ' between.
                   Assert.Equal({"frmOptions", "frmAbout True", "frmAbout True"}, Shown)
                   Assert.False(Forms.frmAbout.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResizeImageKeepsTheRatioInsideTheBox()
        ' ResizeImage needs no window, so this test runs outside UI.Run.
        Dim Draw As New clsDraw
        Dim Square As New Bitmap(100, 100), Wide As New Bitmap(200, 100), Tall As New Bitmap(100, 200)
        Assert.Equal(New Size(40, 40), Draw.ResizeImage(Square, 40, 40).Size)
        ' The scale is the smaller of the two box ratios: 80/100 and 40/100 give 0.4, so 40 by 40
        ' with no stretching.
        Assert.Equal(New Size(40, 40), Draw.ResizeImage(Square, 80, 40).Size)
        Assert.Equal(New Size(40, 40), Draw.ResizeImage(Square, 40, 80).Size)
        Assert.Equal(New Size(40, 20), Draw.ResizeImage(Wide, 40, 40).Size)
        ' 90/200 = 0.45 and 30/100 = 0.3; the smaller ratio, 0.3, gives 60 by 30.
        Assert.Equal(New Size(60, 30), Draw.ResizeImage(Wide, 90, 30).Size)
        Assert.Equal(New Size(40, 20), Draw.ResizeImage(Wide, 40, 80).Size)
        Assert.Equal(New Size(20, 40), Draw.ResizeImage(Tall, 40, 40).Size)
        Assert.Equal(New Size(20, 40), Draw.ResizeImage(Tall, 80, 40).Size)
        ' 15/100 = 0.15 and 90/200 = 0.45; 0.15 gives 15 by 30.
        Assert.Equal(New Size(15, 30), Draw.ResizeImage(Tall, 15, 90).Size)
    End Sub

End Class
