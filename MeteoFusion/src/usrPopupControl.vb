''' <summary>
''' Shows one forecast day in a popup. On Load the day and night group titles come from Language,
''' and ShowDay hands each half of a DayForecasts to ShowPart with its own labels and picture box.
''' </summary>
Public Class usrPopupControl
    Private Sub usrPopupControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Titles are set on Load, replacing the designer text in the chosen language.
        grpDay.Text = Language.Item("day")
        grpNight.Text = Language.Item("night")
    End Sub

    ''' <summary>
    ''' Fills the day and night parts of one forecast day.
    ''' </summary>
    Public Sub ShowDay(ByVal Day As clsWeather.DayForecasts)
        ' InfoDay fills the day controls and InfoNight the night controls, so both halves are
        ' formatted by the same code.
        ShowPart(Day.InfoDay, lblDayWeatherType, lblDayWind, lblDayPrecipitationProbability, lblDayMoistureProbability, picDayImageID)
        ShowPart(Day.InfoNight, lblNightWeatherType, lblNightWind, lblNightPrecipitationProbability, lblNightMoistureProbability, picNightImageID)
    End Sub

    Private Sub ShowPart(ByVal Part As clsWeather.DayForecasts.DayNight, ByVal lblType As Label, ByVal lblWind As Label, ByVal lblPrecipitation As Label, ByVal lblMoisture As Label, ByVal pic As PictureBox)
        lblType.Text = Language.WeatherVar(Part.WeatherType)
        ' The wind unit is read from frmMain.Weather, so that object must exist before ShowDay
        ' runs.
        lblWind.Text = Language.Item("wind") & " : " & Part.WindSpeed & " " & frmMain.Weather.us & " " & Part.WindDirection
        lblPrecipitation.Text = Language.Item("precipitation") & " : " & Part.PrecipitationProbability
        lblMoisture.Text = Language.Item("moisture") & " : " & Part.MoistureProbability
        ' With the iconset off, the picture box is not touched and keeps any earlier image.
        If My.Settings.IconsetActive Then pic.Image = _clsDraw.IconsetImage(Part.ImageID, 32, 32)
    End Sub

End Class
