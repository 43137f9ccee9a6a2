''' <summary>
''' Checks the tray icons that frmMain builds. DrawIcon draws the temperature into niTemperature's
''' icon using the tray settings for background, text colour and boldness. DisplayIcon sets, for
''' each display type, which tray icons and taskbar entry are shown.
''' </summary>
Public Class TrayTests

    <Fact>
    Public Sub DrawIconDrawsTheTemperatureWithTheOptions()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Main.UpdateWeather()
                   Settings.systrayBackgroundActive = True
                   Settings.systrayBackgroundColor = Color.Blue
                   Settings.systrayTextColor = Color.Yellow
                   Settings.systrayBold = True
                   Main.DrawIcon()
                   Dim Drawn As Bitmap = Main.niTemperature.Icon.ToBitmap()
                   Assert.Equal(Color.Blue.ToArgb, Drawn.GetPixel(0, 0).ToArgb)
                   ' Each i from 0 to 255 maps to x = i Mod 16 and y = i \ 16, covering the 16 by
                   ' 16 icon; for example, i = 37 is pixel 5,2.
                   Dim Yellow As Integer = Enumerable.Range(0, 256).Count(Function(i) Drawn.GetPixel(i Mod 16, i \ 16).ToArgb = Color.Yellow.ToArgb)
                   ' Between 4 and 120 yellow pixels means text was drawn without filling the
                   ' icon.
                   Assert.InRange(Yellow, 4, 120)

                   Settings.systrayBackgroundActive = False
                   Main.DrawIcon()
                   ' With no background, the corner pixel stays fully transparent.
                   Assert.Equal(0, Main.niTemperature.Icon.ToBitmap().GetPixel(0, 0).A)
               End Sub)
    End Sub

    <Fact>
    Public Sub DisplayIconShowsTheIconsOfEachDisplayType()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   For Each TwoIcons As Boolean In {False, True}
                       Settings.systrayTwoIco = TwoIcons
                       For DisplayType As Integer = 0 To 2
                           Settings.systrayDisplayType = DisplayType
                           Main.DisplayIcon()
                           ' Only type 0 keeps the taskbar entry, and types 0 and 1 show the
                           ' temperature icon.
                           Assert.Equal(DisplayType = 0, Main.ShowInTaskbar)
                           Assert.Equal(DisplayType < 2, Main.niTemperature.Visible)
                           ' The application icon shows only when two icons are asked for and the
                           ' type is below 2.
                           Assert.Equal(DisplayType < 2 AndAlso TwoIcons, Main.niApp.Visible)
                       Next
                   Next
                   ' Puts back type 0 so later tests see the default display.
                   Settings.systrayDisplayType = 0
                   Main.DisplayIcon()
               End Sub)
    End Sub

End Class
