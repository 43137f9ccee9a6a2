' Downloads a weather XML document for one location and exposes current conditions and daily
' forecasts as display strings. UpdateGeneralWeather first pings the weather host, then fills the
' unit fields from the head element, the current-condition fields from cc, and one DayForecasts
' per day element, raising OnProgress with steps 0 to 3 along the way. Every value starts as
' "N/A", or "na" for images, until a successful update replaces it. The unit strings and both
' events are Shared, so all instances share the units of the most recent update and report through
' the same events. Errors are never thrown to the caller; they go out through OnError.
Option Explicit On
Public Class clsWeather
    Public Const Unspecified As String = "N/A"
    Public Const UnspecifiedImage As String = "na"
    ''' <summary>
    ''' These unit strings are shared by every instance and are overwritten by whichever instance
    ''' updated last; forecast temperatures append m_ut.
    ''' </summary>
    Private Shared m_ut, m_ud, m_us, m_up, m_ur As String
    ''' <summary>
    ''' Because the events are Shared, a handler receives errors and progress from every instance,
    ''' and sender identifies which one raised it.
    ''' </summary>
    Public Shared Event OnError(ByVal sender As Object, ByVal e As Exception)
    Public Shared Event OnProgress(ByVal sender As Object, ByVal progressPercentage As Integer)
#Region " Private properties "
    Private m_LocationID As String
#End Region

#Region " Public Functions "
    ''' <summary>
    ''' Ping gets only the host part of the URL, through TruncURL. The result is True whenever Ping
    ''' completes without throwing; an exception is passed to OnError and gives False.
    ''' </summary>
    Private Function isWeatherAvailable() As Boolean
        Try
            My.Computer.Network.Ping(TruncURL(My.Settings.WeatherURLInfo))
            Return True
        Catch ex As Exception
            RaiseEvent OnError(Me, ex)
            Return False
        End Try
    End Function

#End Region

#Region " Public Properties "
    Public ReadOnly Property ut() As String
        Get
            Return m_ut
        End Get
    End Property
    Public ReadOnly Property ud() As String
        Get
            Return m_ud
        End Get
    End Property
    Public ReadOnly Property us() As String
        Get
            Return m_us
        End Get
    End Property
    Public ReadOnly Property up() As String
        Get
            Return m_up
        End Get
    End Property
    Public ReadOnly Property ur() As String
        Get
            Return m_ur
        End Get
    End Property

    Public Property LocationID() As String
        Get
            Return m_LocationID
        End Get
        Set(ByVal value As String)
            m_LocationID = value
        End Set
    End Property

#Region " General informations "
    ''' <summary>
    ''' "N/A" is both the default and the marker that formatting getters such as MoistureLevel test
    ''' for before adding a suffix.
    ''' </summary>
    Private m_LocalInfo As String = Unspecified
    Private m_Temperature As String = Unspecified
    Private m_FeelTemperature As String = Unspecified
    Private m_WeatherType As String = Unspecified
    Private m_ImageID As String = UnspecifiedImage
    Private m_Pressure As String = Unspecified
    Private m_PressureVariation As String = Unspecified
    Private m_WindDirection As String = Unspecified
    Private m_WindSpeed As String = Unspecified
    Private m_MoistureLevel As String = Unspecified
    Private m_Visibility As String = Unspecified
    Private m_UltravioletIndex As String = Unspecified
    Private m_UltravioletLevel As String = Unspecified
    Private m_Dew As String = Unspecified

    Public ReadOnly Property LocalInfo() As String
        Get
            Return m_LocalInfo
        End Get
    End Property
    Public ReadOnly Property Temperature() As String
        Get
            Return m_Temperature
        End Get
    End Property
    Public ReadOnly Property FeelTemperature() As String
        Get
            Return m_FeelTemperature
        End Get
    End Property
    Public ReadOnly Property WeatherType() As String
        Get
            Return m_WeatherType
        End Get
    End Property
    Public ReadOnly Property ImageID() As String
        Get
            ' The feed sends "-" when it has no icon; this is mapped to the same "na" image name
            ' as an unset value.
            If m_ImageID = "-" Then Return UnspecifiedImage
            Return m_ImageID
        End Get
    End Property
    Public ReadOnly Property Pressure() As String
        Get
            Return m_Pressure
        End Get
    End Property
    Public ReadOnly Property PressureVariation() As String
        Get
            Return m_PressureVariation
        End Get
    End Property
    Public ReadOnly Property WindDirection() As String
        Get
            Return m_WindDirection
        End Get
    End Property
    Public ReadOnly Property WindSpeed() As String
        Get
            Return m_WindSpeed
        End Get
    End Property
    Public ReadOnly Property MoistureLevel() As String
        Get
            If m_MoistureLevel = Unspecified Then Return Unspecified
            ' A humidity of "65" is shown as "65%".
            Return m_MoistureLevel & "%"
        End Get
    End Property
    Public ReadOnly Property Visibility() As String
        Get
            Return m_Visibility
        End Get
    End Property
    Public ReadOnly Property UltravioletIndex() As String
        Get
            Return m_UltravioletIndex
        End Get
    End Property
    Public ReadOnly Property UltravioletLevel() As String
        Get
            Return m_UltravioletLevel
        End Get
    End Property
    Public ReadOnly Property Dew() As String
        Get
            Return m_Dew
        End Get
    End Property
#End Region

#Region " Forecasts informations "
    Private m_Forecasts As New System.Collections.Generic.List(Of DayForecasts)
    Private m_ForecastsInfo As String = Unspecified

    ''' <summary>
    ''' Default property, so an instance can be indexed directly. Returns Nothing when no forecasts
    ''' are loaded; an index outside a non-empty list throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Forecasts(ByVal Index As Integer) As DayForecasts
        Get
            If m_Forecasts.Count < 1 Then Return Nothing
            Return m_Forecasts(Index)
        End Get
    End Property
    Public ReadOnly Property ForecastsInfo() As String
        Get
            Return m_ForecastsInfo
        End Get
    End Property

    ''' <summary>
    ''' Describes one forecast day built from a single day element, with separate day and night
    ''' parts in InfoDay and InfoNight.
    ''' </summary>
    Public Class DayForecasts
        Private m_DayName As String = Unspecified
        Private m_Day As String = Unspecified
        Private m_Month As String = Unspecified
        Private m_MinTemperature As String = Unspecified
        Private m_MaxTemperature As String = Unspecified
        Private m_WeatherType As String = Unspecified
        Private m_ImageID As String = UnspecifiedImage

        Public ReadOnly Property DayName() As String
            Get
                Return m_DayName
            End Get
        End Property
        Public ReadOnly Property Day() As String
            Get
                Return m_Day
            End Get
        End Property
        Public ReadOnly Property Month() As String
            Get
                Return m_Month
            End Get
        End Property
        Public ReadOnly Property MinTemperature() As String
            Get
                If m_MinTemperature = Unspecified Then Return Unspecified
                ' With a value of "12" and a ut of "C", this gives "12°C".
                Return m_MinTemperature & "°" & m_ut
            End Get
        End Property
        Public ReadOnly Property MaxTemperature() As String
            Get
                If m_MaxTemperature = Unspecified Then Return Unspecified
                Return m_MaxTemperature & "°" & m_ut
            End Get
        End Property
        Public ReadOnly Property WeatherType() As String
            Get
                Return m_WeatherType
            End Get
        End Property
        Public ReadOnly Property ImageID() As String
            Get
                If m_ImageID = "-" Then Return UnspecifiedImage
                Return m_ImageID
            End Get
        End Property

        Public Class DayNight
            Private m_WeatherType As String = Unspecified
            Private m_ImageID As String = UnspecifiedImage
            Private m_WindDirection As String = Unspecified
            Private m_WindSpeed As String = Unspecified
            Private m_PrecipitationProbability As String = Unspecified
            Private m_MoistureProbability As String = Unspecified

            Public ReadOnly Property WeatherType() As String
                Get
                    Return m_WeatherType
                End Get
            End Property
            Public ReadOnly Property ImageID() As String
                Get
                    If m_ImageID = "-" Then Return UnspecifiedImage
                    Return m_ImageID
                End Get
            End Property
            Public ReadOnly Property WindDirection() As String
                Get
                    Return m_WindDirection
                End Get
            End Property
            Public ReadOnly Property WindSpeed() As String
                Get
                    Return m_WindSpeed
                End Get
            End Property
            Public ReadOnly Property PrecipitationProbability() As String
                Get
                    If m_PrecipitationProbability = Unspecified Then Return Unspecified
                    Return m_PrecipitationProbability & "%"
                End Get
            End Property
            Public ReadOnly Property MoistureProbability() As String
                Get
                    If m_MoistureProbability = Unspecified Then Return Unspecified
                    Return m_MoistureProbability & "%"
                End Get
            End Property

            ''' <summary>
            ''' Fields are read by child position, not by element name, so the feed must keep the
            ''' order icon, text, wind, precipitation at 4 and moisture at 5, with wind speed at
            ''' child 0 and direction at child 3 of the wind element.
            ''' </summary>
            Public Sub New(ByVal XmlData As System.Xml.XmlNode)
                m_WeatherType = XmlData.ChildNodes.Item(1).InnerText
                m_ImageID = XmlData.ChildNodes.Item(0).InnerText
                m_WindDirection = XmlData.ChildNodes.Item(2).ChildNodes.Item(3).InnerText
                m_WindSpeed = XmlData.ChildNodes.Item(2).ChildNodes.Item(0).InnerText
                m_PrecipitationProbability = XmlData.ChildNodes.Item(4).InnerText
                m_MoistureProbability = XmlData.ChildNodes.Item(5).InnerText
            End Sub
        End Class

        Private m_InfoDay As DayNight
        Public ReadOnly Property InfoDay() As DayNight
            Get
                Return m_InfoDay
            End Get
        End Property
        Private m_InfoNight As DayNight
        Public ReadOnly Property InfoNight() As DayNight
            Get
                Return m_InfoNight
            End Get
        End Property

        Public Sub New(ByVal XmlData As System.Xml.XmlNode)
            ' The "dt" attribute is split at its first space into month and day. For "Jan 5", the
            ' month is "Jan" and the day is " 5", with the leading space kept. A value with no
            ' space makes IndexOf return -1, and Substring then throws.
            m_DayName = XmlData.Attributes.ItemOf("t").Value
            Dim InputString As String = XmlData.Attributes.ItemOf("dt").Value
            m_Day = InputString.Substring(InputString.IndexOf(" "c))
            m_Month = InputString.Substring(0, InputString.IndexOf(" "c))
            ' The day's overall text and icon come from the daytime part at child 4, which is also
            ' used for InfoDay.
            m_WeatherType = XmlData.ChildNodes.Item(4).ChildNodes.Item(1).InnerText
            m_ImageID = XmlData.ChildNodes.Item(4).ChildNodes.Item(0).InnerText

            ' Child 0 is the high and child 1 is the low; both are kept unformatted until the
            ' temperature getters add the degree sign and unit.
            m_MaxTemperature = XmlData.ChildNodes.Item(0).InnerText
            m_MinTemperature = XmlData.ChildNodes.Item(1).InnerText

            m_InfoDay = New DayNight(XmlData.ChildNodes.Item(4))
            m_InfoNight = New DayNight(XmlData.ChildNodes.Item(5))
        End Sub
    End Class
#End Region

    Public Sub UpdateGeneralWeather()
        ' When the host cannot be reached, the method returns without raising any progress event
        ' and leaves every value from the previous update in place.
        If Not isWeatherAvailable() Then Exit Sub
        Try
            RaiseEvent OnProgress(Me, 0)
            Dim XmlDoc As New System.Xml.XmlDocument
            Using MyWebClient As New System.Net.WebClient()
                RaiseEvent OnProgress(Me, 1)
                ' LocationID is appended directly after WeatherURLInfo, so the setting must end where
                ' the location belongs in the path. The text is decoded with the encoding named in
                ' the XML (UTF-8 when it names none).
                Using ResponseStream As System.IO.Stream = MyWebClient.OpenRead(My.Settings.WeatherURLInfo & m_LocationID & "?cc=*&unit=" & My.Settings.WeatherUnits & "&dayf=10")
                    XmlDoc.Load(ResponseStream)
                End Using
            End Using
            ' Any missing element below makes SelectSingleNode return Nothing, and the resulting
            ' exception is reported through OnError. Fields already assigned by that point keep
            ' their new values.
            RaiseEvent OnProgress(Me, 2)

            ' general informations
            For Each XmlData As System.Xml.XmlNode In XmlDoc.SelectSingleNode("//head").ChildNodes
                Select Case XmlData.Name
                    Case "ut"
                        m_ut = XmlData.InnerText
                    Case "ud"
                        m_ud = XmlData.InnerText
                    Case "us"
                        m_us = XmlData.InnerText
                    Case "up"
                        m_up = XmlData.InnerText
                    Case "ur"
                        m_ur = XmlData.InnerText
                End Select
            Next
            ' For "lsup" followed by "obst", LocalInfo becomes "<lsup> - <obst>". If "obst" came
            ' first, the later "lsup" would overwrite it.
            For Each XmlData As System.Xml.XmlNode In XmlDoc.SelectSingleNode("//cc").ChildNodes
                Select Case XmlData.Name
                    Case "lsup"
                        m_LocalInfo = XmlData.InnerText
                    Case "obst"
                        m_LocalInfo &= " - " & XmlData.InnerText
                    Case "tmp"
                        m_Temperature = XmlData.InnerText
                    Case "flik"
                        m_FeelTemperature = XmlData.InnerText
                    Case "t"
                        m_WeatherType = XmlData.InnerText
                    Case "icon"
                        m_ImageID = XmlData.InnerText
                    Case "bar"
                        ' The bar, wind and uv elements are read by child position, so a change in
                        ' their child order changes which value lands in which field.
                        m_Pressure = XmlData.ChildNodes.Item(0).InnerText
                        m_PressureVariation = XmlData.ChildNodes.Item(1).InnerText
                    Case "wind"
                        m_WindDirection = XmlData.ChildNodes.Item(3).InnerText
                        m_WindSpeed = XmlData.ChildNodes.Item(0).InnerText
                    Case "hmid"
                        m_MoistureLevel = XmlData.InnerText
                    Case "vis"
                        m_Visibility = XmlData.InnerText
                    Case "uv"
                        m_UltravioletIndex = XmlData.ChildNodes.Item(0).InnerText
                        m_UltravioletLevel = XmlData.ChildNodes.Item(1).InnerText
                    Case "dewp"
                        m_Dew = XmlData.InnerText
                End Select
            Next
            RaiseEvent OnProgress(Me, 3)
            m_ForecastsInfo = XmlDoc.SelectSingleNode("//dayf").ChildNodes.Item(0).InnerText
            ' The list is cleared before it is refilled. An exception while parsing a day can
            ' therefore leave only the days read before the failure.
            m_Forecasts.Clear()
            For Each XmlData As System.Xml.XmlNode In XmlDoc.SelectSingleNode("//dayf").ChildNodes
                ' Only day elements become forecasts; the first child of dayf is read above as
                ' ForecastsInfo.
                If Not XmlData.Name = "day" Then Continue For
                m_Forecasts.Add(New DayForecasts(XmlData))
            Next

        Catch ex As Exception
            RaiseEvent OnError(Me, ex)
            Exit Sub
        End Try
    End Sub
#End Region
End Class
