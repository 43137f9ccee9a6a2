''' <summary>
''' One 360x32 row: day link, picture, text, then max and min labels.
''' </summary>
Public Class usrDayControl
    Private m_Day As clsWeather.DayForecasts

    ''' <summary>
    ''' Shows one forecast day; Nothing leaves the row as it is.
    ''' </summary>
    Public Sub ShowDay(ByVal Day As clsWeather.DayForecasts)
        m_Day = Day
        If Day Is Nothing Then Exit Sub
        lnkDay.Text = Language.WeatherVar(Day.DayName) & Environment.NewLine & Day.Day.Trim & " " & Language.WeatherVar(Day.Month)
        lblDay.Text = Language.WeatherVar(Day.WeatherType)
        lblMaxDay.Text = Day.MaxTemperature
        lblMinDay.Text = Day.MinTemperature
        If My.Settings.IconsetActive Then picDay.Image = _clsDraw.IconsetImage(Day.ImageID, 32, 32)
    End Sub

    ''' <summary>
    ''' Opens the day's details under the day link.
    ''' </summary>
    Public Function ShowPopup() As usrPopupControl
        Dim Popup As New usrPopupControl
        Popup.ShowDay(m_Day)
        Dim DropDown As New ToolStripDropDown
        DropDown.Items.Add(New ToolStripControlHost(Popup))
        ' Disposed on the UI thread once closed, with its popup: left to the finalizer, Mono ends the program.
        AddHandler DropDown.Closed, Sub() BeginInvoke(New MethodInvoker(AddressOf DropDown.Dispose))
        DropDown.Show(lnkDay, New Point(0, lnkDay.Height))
        Return Popup
    End Function

    Private Sub lnkDay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDay.LinkClicked
        If m_Day IsNot Nothing Then ShowPopup()
    End Sub
End Class
