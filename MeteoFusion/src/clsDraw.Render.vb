''' <summary>
''' Renders the weather of frmMain.Weather into the desktop window with the values LoadConfig read.
''' </summary>
Partial Public Class clsDraw
    ''' <summary>
    ''' The skin holds no count of forecast days, nor a font for them.
    ''' </summary>
    Private Const ForecastDays As Integer = 4
    ''' <summary>
    ''' Shared by the day name and the temperature row of every forecast column, and created once
    ''' for each clsDraw.
    ''' </summary>
    Private ReadOnly ForecastFont As New Font("Tahoma", 8)

    ''' <summary>
    ''' In the built-in layout the icon covers 8 to 104 on both axes, and the text boxes start at x
    ''' 112 to its right. The information block sits below it at y 112 and the forecast at y 180.
    ''' The background and foreground images are off, so their position and size fields are left
    ''' unchanged.
    ''' </summary>
    Public Sub LoadDefaultValues()
        _BackgroundImageDisplay = False
        _BackgroundImage = Nothing
        _WeatherIconDisplay = True
        _WeatherIconPosition = New Point(8, 8)
        _WeatherIconSize = New Size(96, 96)
        _ForecastDisplay = True
        _ForecastPosition = New Point(8, 180)
        _ForecastColor = Color.White
        _ForecastShadowColor = Color.Black
        _ForecastShadowOpacity = 160
        _ForecastSpace = 64
        _TemperatureDisplay = True
        _TemperaturePosition = New Point(112, 8)
        _TemperatureSize = New Size(150, 48)
        _TemperatureFont = New Font("Tahoma", 24, FontStyle.Bold)
        _TemperatureAlign = ContentAlignment.MiddleLeft
        _TemperatureColor = Color.White
        _TemperatureShadowColor = Color.Black
        _TemperatureShadowOpacity = 160
        _WeatherDescriptionDisplay = True
        _WeatherDescriptionPosition = New Point(112, 56)
        _WeatherDescriptionSize = New Size(150, 20)
        _WeatherDescriptionFont = New Font("Tahoma", 9)
        _WeatherDescriptionAlign = ContentAlignment.TopLeft
        _WeatherDescriptionColor = Color.White
        _WeatherDescriptionShadowColor = Color.Black
        _WeatherDescriptionShadowOpacity = 160
        _InformationDisplay = True
        _InformationPosition = New Point(8, 112)
        _InformationSize = New Size(254, 64)
        _InformationFont = New Font("Tahoma", 8)
        _InformationAlign = ContentAlignment.TopLeft
        _InformationColor = Color.White
        _InformationShadowColor = Color.Black
        _InformationShadowOpacity = 160
        ' Draw writes at most this many lines of information items.
        _InformationElementsCount = 4
        _CityDisplay = True
        _CityPosition = New Point(112, 80)
        _CitySize = New Size(150, 20)
        _CityFont = New Font("Tahoma", 9, FontStyle.Bold)
        _CityAlign = ContentAlignment.TopLeft
        _CityColor = Color.White
        _CityShadowColor = Color.Black
        _CityShadowOpacity = 160
        _ForegroundImageDisplay = False
        _ForegroundImage = Nothing
    End Sub

    ''' <summary>
    ''' The shadow is the same text drawn first, 1 pixel right and down, in ShadowColor with its
    ''' alpha replaced by ShadowOpacity. The main text then covers all of it but its lower right
    ''' edge. An opacity of 160 gives about 63 % and 0 skips the shadow.
    ''' </summary>
    Private Sub DrawText(ByVal g As Graphics, ByVal Text As String, ByVal TextFont As Font, ByVal Area As Rectangle, ByVal Align As ContentAlignment, ByVal TextColor As Color, ByVal ShadowColor As Color, ByVal ShadowOpacity As Byte)
        Dim Format As StringFormat = AlignConvert(Align)
        If ShadowOpacity > 0 Then
            Dim ShadowArea As Rectangle = Area
            ShadowArea.Offset(1, 1)
            g.DrawString(Text, TextFont, New SolidBrush(Color.FromArgb(ShadowOpacity, ShadowColor)), ShadowArea, Format)
        End If
        g.DrawString(Text, TextFont, New SolidBrush(TextColor), Area, Format)
    End Sub

    ''' <summary>
    ''' The icon set's picture for ImageID, fitted into Width x Height.
    ''' </summary>
    Public Function IconsetImage(ByVal ImageID As String, ByVal Width As Integer, ByVal Height As Integer) As Image
        ' The path is joined without a separator, so IconsetPath must end with one: "icons/" and
        ' ImageID "12" give "icons/12.png". A missing file makes Image.FromFile throw.
        Return ResizeImage(Image.FromFile(My.Settings.IconsetPath & ImageID & ".png"), Width, Height)
    End Function

    ''' <summary>
    ''' Draws the parts whose Display flag is set and shows the result in frmPNG; hides frmPNG when
    ''' desktopActive is off or its mnuShow item is unchecked.
    ''' </summary>
    Public Sub Draw()
        If Not (My.Settings.desktopActive AndAlso frmPNG.mnuShow.Checked) Then
            frmPNG.Hide()
            Exit Sub
        End If

        Dim Weather As clsWeather = frmMain.Weather
        ' The canvas covers the union of the origin and the shown parts. The 1 x 1 seed keeps the
        ' list non-empty, so Max does not throw and the bitmap is at least 1 x 1 when every part
        ' is off.
        Dim Areas As New List(Of Rectangle)({New Rectangle(0, 0, 1, 1)})
        If _BackgroundImageDisplay Then Areas.Add(New Rectangle(_BackgroundImagePosition, _BackgroundImageSize))
        If _WeatherIconDisplay Then Areas.Add(New Rectangle(_WeatherIconPosition, _WeatherIconSize))
        ' The height of 60 is the column's three rows: day name 14, icon 32 and temperatures 14.
        If _ForecastDisplay Then Areas.Add(New Rectangle(_ForecastPosition, New Size(_ForecastSpace * ForecastDays, 60)))
        If _TemperatureDisplay Then Areas.Add(New Rectangle(_TemperaturePosition, _TemperatureSize))
        If _WeatherDescriptionDisplay Then Areas.Add(New Rectangle(_WeatherDescriptionPosition, _WeatherDescriptionSize))
        If _InformationDisplay Then Areas.Add(New Rectangle(_InformationPosition, _InformationSize))
        If _CityDisplay Then Areas.Add(New Rectangle(_CityPosition, _CitySize))
        If _ForegroundImageDisplay Then Areas.Add(New Rectangle(_ForegroundImagePosition, _ForegroundImageSize))

        ' With the default values the forecast is both the widest part (8 + 4 x 64 = 264) and the
        ' lowest (180 + 60 = 240), so the canvas is 264 x 240.
        Dim Canvas As New Bitmap(Areas.Max(Function(r) r.Right), Areas.Max(Function(r) r.Bottom))
        Using g As Graphics = Graphics.FromImage(Canvas)
            ' Any other value keeps the default text rendering of the Graphics.
            Select Case My.Settings.desktopDrawMode
                Case 1
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                Case 2
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            End Select

            ' Parts are painted in this order, so later ones cover earlier ones: the background
            ' comes first and the foreground last.
            If _BackgroundImageDisplay AndAlso _BackgroundImage IsNot Nothing Then g.DrawImage(_BackgroundImage, New Rectangle(_BackgroundImagePosition, _BackgroundImageSize))

            If _WeatherIconDisplay Then g.DrawImage(IconsetImage(Weather.ImageID, _WeatherIconSize.Width, _WeatherIconSize.Height), _WeatherIconPosition)

            If _ForecastDisplay Then
                For d As Integer = 0 To ForecastDays - 1
                    ' Days are filled from 0, and the first missing one ends the row, leaving the
                    ' later columns blank.
                    If Weather(d) Is Nothing Then Exit For
                    ' Column d starts d x ForecastSpace right of the forecast position and is at
                    ' least 32 wide so that the icon fits. With the defaults, day 2 starts at x
                    ' 136, its icon sits at x 136 + (64 - 32) \ 2 = 152, y 194, and its
                    ' temperatures at y 226.
                    Dim Column As New Rectangle(_ForecastPosition.X + d * _ForecastSpace, _ForecastPosition.Y, Math.Max(_ForecastSpace, 32), 14)
                    DrawText(g, Language.WeatherVar(Weather(d).DayName), ForecastFont, Column, ContentAlignment.TopCenter, _ForecastColor, _ForecastShadowColor, _ForecastShadowOpacity)
                    g.DrawImage(IconsetImage(Weather(d).ImageID, 32, 32), Column.X + (Column.Width - 32) \ 2, Column.Y + 14)
                    Column.Offset(0, 46)
                    DrawText(g, Weather(d).MaxTemperature & " / " & Weather(d).MinTemperature, ForecastFont, Column, ContentAlignment.TopCenter, _ForecastColor, _ForecastShadowColor, _ForecastShadowOpacity)
                Next
            End If

            If _TemperatureDisplay Then DrawText(g, Weather.Temperature & "°" & Weather.ut, _TemperatureFont, New Rectangle(_TemperaturePosition, _TemperatureSize), _TemperatureAlign, _TemperatureColor, _TemperatureShadowColor, _TemperatureShadowOpacity)

            If _WeatherDescriptionDisplay Then DrawText(g, Language.WeatherVar(Weather.WeatherType), _WeatherDescriptionFont, New Rectangle(_WeatherDescriptionPosition, _WeatherDescriptionSize), _WeatherDescriptionAlign, _WeatherDescriptionColor, _WeatherDescriptionShadowColor, _WeatherDescriptionShadowOpacity)

            If _InformationDisplay Then
                Dim Lines As New List(Of String)
                For Each Item As Char In My.Settings.desktopInfoItemsList
                    If Lines.Count >= _InformationElementsCount Then Exit For
                    ' Only the digits 1 to 8 in desktopInfoItemsList count, in their order, and
                    ' other characters are skipped, so "2x51" gives lines for items 2, 5 and 1.
                    ' CStr comes first because CInt does not accept a Char.
                    If Item >= "1"c AndAlso Item <= "8"c Then Lines.Add(Language.Item("v" & Item) & " : " & frmMain.InfoValue(CInt(CStr(Item))))
                Next
                DrawText(g, String.Join(Environment.NewLine, Lines), _InformationFont, New Rectangle(_InformationPosition, _InformationSize), _InformationAlign, _InformationColor, _InformationShadowColor, _InformationShadowOpacity)
            End If

            If _CityDisplay Then
                ' The city is taken from the list or from the custom name, as WeatherUseCitiesList
                ' says, unless the desktop's own name is active.
                Dim City As String = If(My.Settings.WeatherUseCitiesList, My.Settings.WeatherListSelectedCity, My.Settings.WeatherCustomCityName)
                If My.Settings.desktopCustomCityActive Then City = My.Settings.desktopCustomCity
                DrawText(g, City, _CityFont, New Rectangle(_CityPosition, _CitySize), _CityAlign, _CityColor, _CityShadowColor, _CityShadowOpacity)
            End If

            If _ForegroundImageDisplay AndAlso _ForegroundImage IsNot Nothing Then g.DrawImage(_ForegroundImage, New Rectangle(_ForegroundImagePosition, _ForegroundImageSize))
        End Using

        ' The window takes the new bitmap as its background, and its client area is sized to
        ' match, so it shows the canvas without margins.
        frmPNG.BackgroundImage = Canvas
        frmPNG.ClientSize = Canvas.Size
        frmPNG.Show()
    End Sub
End Class
