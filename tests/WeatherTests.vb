''' <summary>
''' Tests the weather display and parsing. UpdateWeather fills frmMain from the weather service set
''' in Settings, in the units chosen by Settings.WeatherUnits. A day control opens a popup with that
''' day's day and night parts. clsWeather reports failures through its shared OnError event.
''' DayForecasts turns one day element of forecast XML into display strings. Tests that change
''' shared Settings values set them back so later tests see the defaults.
''' </summary>
Public Class WeatherTests

    <Fact>
    Public Sub UpdateFillsTheMainWindowInMetricAndImperial()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Settings.WeatherUnits = "m"
                   Main.UpdateWeather()
                   Assert.Equal("8°C", Main.lblTemperature.Text)
                   Assert.Equal("81%", Main.Weather.MoistureLevel)
                   Assert.Equal("10 km", Main.InfoValue(5))
                   Assert.Equal("11°C", Main.day1.lblMaxDay.Text)
                   Assert.Equal("4°C", Main.day1.lblMinDay.Text)
                   Assert.NotEqual(String.Empty, Main.day10.lblDay.Text)

                   ' The same data in imperial units: 8°C is 46.4°F, shown as 46°F. 10 km is about
                   ' 6.2 mi, shown as 6 mi. 11°C is 51.8°F, shown as 52°F.
                   Settings.WeatherUnits = "i"
                   Main.UpdateWeather()
                   Assert.Equal("46°F", Main.lblTemperature.Text)
                   Assert.Equal("6 mi", Main.InfoValue(5))
                   Assert.Equal("52°F", Main.day1.lblMaxDay.Text)
                   ' Restoring metric keeps later tests, which expect °C and km/h, unaffected.
                   Settings.WeatherUnits = "m"
               End Sub)
    End Sub

    <Fact>
    Public Sub DayLinkOpensThatDaysParts()
        UI.Run(Sub()
                   Dim Main As frmMain = UI.MainWindow()
                   Main.UpdateWeather()
                   ' day2 is the second day control, so its popup is compared against Weather(1),
                   ' the zero-based second forecast.
                   Dim Popup As usrPopupControl = Main.day2.ShowPopup()
                   Assert.Equal(Main.Weather(1).InfoDay.WeatherType, Popup.lblDayWeatherType.Text)
                   Assert.EndsWith(": 65%", Popup.lblDayPrecipitationProbability.Text)
                   Assert.EndsWith(": 84%", Popup.lblNightMoistureProbability.Text)
                   Assert.Contains("km/h SW", Popup.lblNightWind.Text)
                   ' The popup is hosted in a ToolStripDropDown. Closing that host is expected to
                   ' dispose the popup, which the test waits for.
                   CType(Popup.Parent, ToolStripDropDown).Close()
                   UI.WaitFor(Function() Popup.IsDisposed)
                   Assert.True(Popup.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnknownLocationAndSilentServerRaiseOnError()
        UI.Run(Sub()
                   Dim Errors As New List(Of Exception)
                   ' OnError is shared on clsWeather, so the handler receives errors from any
                   ' instance and is removed in Finally.
                   Dim Handler As clsWeather.OnErrorEventHandler = Sub(sender, e) Errors.Add(e)
                   AddHandler clsWeather.OnError, Handler
                   Try
                       Dim Weather As New clsWeather With {.LocationID = "NOWHERE"}
                       ' An unknown location ID is expected to raise exactly one error whose
                       ' message mentions 404.
                       Weather.UpdateGeneralWeather()
                       Assert.Single(Errors)
                       Assert.Contains("404", Errors(0).Message)

                       ' A host under the reserved .invalid domain never resolves, so the request
                       ' fails. The temperature must then stay at clsWeather.Unspecified.
                       Settings.WeatherURLInfo = "http://nothing.invalid/weather/local/"
                       Weather.LocationID = "FRXX0076"
                       Weather.UpdateGeneralWeather()
                       Assert.Equal(2, Errors.Count)
                       Assert.Equal(clsWeather.Unspecified, Weather.Temperature)
                   Finally
                       RemoveHandler clsWeather.OnError, Handler
                       ' Restoring the local URL keeps later tests pointed at the working server.
                       Settings.WeatherURLInfo = "http://localhost/weather/local/"
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DayForecastsSplitsDtMapsMissingIconsAndAddsSuffixes()
        ' The forecast is built from a literal element, so no window or UI.Run is needed.
        Dim Doc As New Xml.XmlDocument
        ' The literal has a one-digit day in dt, a "-" day icon, "N/A" for the low and for the day
        ' precipitation, and empty sunrise, sunset, gust and direction elements.
        Doc.LoadXml("<day t=""Monday"" dt=""Jan 5""><hi>12</hi><low>N/A</low><sunr/><suns/>" &
                    "<part p=""d""><icon>-</icon><t>Fog</t><wind><s>5</s><gust/><d/><t>N</t></wind><bt/><ppcp>N/A</ppcp><hmid>40</hmid></part>" &
                    "<part p=""n""><icon>20</icon><t>Fog</t><wind><s>3</s><gust/><d/><t>S</t></wind><bt/><ppcp>10</ppcp><hmid>50</hmid></part></day>")
        Dim Day As New clsWeather.DayForecasts(Doc.DocumentElement)
        ' "Jan 5" is split at the space into the month "Jan" and a day right-aligned to two
        ' characters, " 5".
        Assert.Equal(" 5", Day.Day)
        Assert.Equal("Jan", Day.Month)
        ' A "-" icon is mapped to "na", while a numeric icon such as the night's "20" passes
        ' through unchanged.
        Assert.Equal("na", Day.ImageID)
        Assert.Equal("20", Day.InfoNight.ImageID)
        ' Numeric values gain a unit suffix, ° for the high and % for humidity, while "N/A" is
        ' kept as it is.
        Assert.StartsWith("12°", Day.MaxTemperature)
        Assert.Equal("N/A", Day.MinTemperature)
        Assert.Equal("N/A", Day.InfoDay.PrecipitationProbability)
        Assert.Equal("40%", Day.InfoDay.MoistureProbability)
        Assert.Equal("S", Day.InfoNight.WindDirection)
    End Sub

End Class
