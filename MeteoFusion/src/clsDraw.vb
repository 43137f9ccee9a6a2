Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO

Partial Public Class clsDraw
    ''' <summary>
    ''' Layout of one skin, filled in by LoadConfig. Each of the eight elements (background, icon,
    ''' forecast, temperature, description, information, city, foreground) has a Display flag. Its
    ''' other fields are assigned only when that flag is read as True, so with the flag False they
    ''' keep whatever they held before the load.
    ''' </summary>
    Private _BackgroundImageDisplay As Boolean
    Private _BackgroundImage As Bitmap
    Private _BackgroundImagePosition As Point
    Private _BackgroundImageSize As Size
    Private _WeatherIconDisplay As Boolean
    Private _WeatherIconPosition As Point
    Private _WeatherIconSize As Size
    Private _ForecastDisplay As Boolean
    Private _ForecastPosition As Point
    Private _ForecastColor As Color
    Private _ForecastShadowColor As Color
    ''' <summary>
    ''' A shadow opacity of 0 means the file holds no shadow colour for that element, so the
    ''' matching shadow colour field is not reassigned by LoadConfig.
    ''' </summary>
    Private _ForecastShadowOpacity As Byte
    Private _ForecastSpace As Integer
    Private _TemperatureDisplay As Boolean
    Private _TemperaturePosition As Point
    Private _TemperatureSize As Size
    Private _TemperatureFont As Font
    Private _TemperatureAlign As ContentAlignment
    Private _TemperatureColor As Color
    Private _TemperatureShadowColor As Color
    Private _TemperatureShadowOpacity As Byte
    Private _WeatherDescriptionDisplay As Boolean
    Private _WeatherDescriptionPosition As Point
    Private _WeatherDescriptionSize As Size
    Private _WeatherDescriptionFont As Font
    Private _WeatherDescriptionAlign As ContentAlignment
    Private _WeatherDescriptionColor As Color
    Private _WeatherDescriptionShadowColor As Color
    Private _WeatherDescriptionShadowOpacity As Byte
    Private _InformationDisplay As Boolean
    Private _InformationPosition As Point
    Private _InformationSize As Size
    Private _InformationFont As Font
    Private _InformationAlign As ContentAlignment
    Private _InformationColor As Color
    Private _InformationShadowColor As Color
    Private _InformationShadowOpacity As Byte
    ''' <summary>
    ''' Read as the last record of the information block, and only when that block is shown.
    ''' </summary>
    Private _InformationElementsCount As Integer
    Private _CityDisplay As Boolean
    Private _CityPosition As Point
    Private _CitySize As Size
    Private _CityFont As Font
    Private _CityAlign As ContentAlignment
    Private _CityColor As Color
    Private _CityShadowColor As Color
    Private _CityShadowOpacity As Byte
    Private _ForegroundImageDisplay As Boolean
    Private _ForegroundImage As Bitmap
    Private _ForegroundImagePosition As Point
    Private _ForegroundImageSize As Size

    ''' <summary>
    ''' Nothing after a load that read the background flag as False, since LoadConfig clears the
    ''' bitmap then. These read-only properties hand out the fields as LoadConfig left them, and no
    ''' code in this file assigns them elsewhere.
    ''' </summary>
    Public ReadOnly Property BackgroundImage() As Image
        Get
            Return _BackgroundImage
        End Get
    End Property
    Public ReadOnly Property BackgroundImagePosition() As Point
        Get
            Return _BackgroundImagePosition
        End Get
    End Property
    Public ReadOnly Property BackgroundImageSize() As Size
        Get
            Return _BackgroundImageSize
        End Get
    End Property
    Public ReadOnly Property WeatherIconPosition() As Point
        Get
            Return _WeatherIconPosition
        End Get
    End Property
    Public ReadOnly Property WeatherIconSize() As Size
        Get
            Return _WeatherIconSize
        End Get
    End Property
    Public ReadOnly Property ForecastPosition() As Point
        Get
            Return _ForecastPosition
        End Get
    End Property
    Public ReadOnly Property ForecastSpace() As Integer
        Get
            Return _ForecastSpace
        End Get
    End Property
    Public ReadOnly Property ForecastColor() As Color
        Get
            Return _ForecastColor
        End Get
    End Property
    Public ReadOnly Property TemperaturePosition() As Point
        Get
            Return _TemperaturePosition
        End Get
    End Property
    Public ReadOnly Property TemperatureSize() As Size
        Get
            Return _TemperatureSize
        End Get
    End Property
    Public ReadOnly Property TemperatureFont() As Font
        Get
            Return _TemperatureFont
        End Get
    End Property
    Public ReadOnly Property TemperatureAlign() As ContentAlignment
        Get
            Return _TemperatureAlign
        End Get
    End Property
    Public ReadOnly Property TemperatureColor() As Color
        Get
            Return _TemperatureColor
        End Get
    End Property
    Public ReadOnly Property WeatherDescriptionPosition() As Point
        Get
            Return _WeatherDescriptionPosition
        End Get
    End Property
    Public ReadOnly Property WeatherDescriptionSize() As Size
        Get
            Return _WeatherDescriptionSize
        End Get
    End Property
    Public ReadOnly Property WeatherDescriptionFont() As Font
        Get
            Return _WeatherDescriptionFont
        End Get
    End Property
    Public ReadOnly Property WeatherDescriptionAlign() As ContentAlignment
        Get
            Return _WeatherDescriptionAlign
        End Get
    End Property
    Public ReadOnly Property WeatherDescriptionColor() As Color
        Get
            Return _WeatherDescriptionColor
        End Get
    End Property
    Public ReadOnly Property InformationPosition() As Point
        Get
            Return _InformationPosition
        End Get
    End Property
    Public ReadOnly Property InformationSize() As Size
        Get
            Return _InformationSize
        End Get
    End Property
    Public ReadOnly Property InformationFont() As Font
        Get
            Return _InformationFont
        End Get
    End Property
    Public ReadOnly Property InformationAlign() As ContentAlignment
        Get
            Return _InformationAlign
        End Get
    End Property
    Public ReadOnly Property InformationColor() As Color
        Get
            Return _InformationColor
        End Get
    End Property
    Public ReadOnly Property InformationElementsCount() As Integer
        Get
            Return _InformationElementsCount
        End Get
    End Property
    Public ReadOnly Property CityPosition() As Point
        Get
            Return _CityPosition
        End Get
    End Property
    Public ReadOnly Property CitySize() As Size
        Get
            Return _CitySize
        End Get
    End Property
    Public ReadOnly Property CityFont() As Font
        Get
            Return _CityFont
        End Get
    End Property
    Public ReadOnly Property CityAlign() As ContentAlignment
        Get
            Return _CityAlign
        End Get
    End Property
    Public ReadOnly Property CityColor() As Color
        Get
            Return _CityColor
        End Get
    End Property
    ''' <summary>
    ''' Nothing after a load that read the foreground flag as False, the same way as
    ''' BackgroundImage.
    ''' </summary>
    Public ReadOnly Property ForegroundImage() As Image
        Get
            Return _ForegroundImage
        End Get
    End Property
    Public ReadOnly Property ForegroundImagePosition() As Point
        Get
            Return _ForegroundImagePosition
        End Get
    End Property
    Public ReadOnly Property ForegroundImageSize() As Size
        Get
            Return _ForegroundImageSize
        End Get
    End Property

#Region "Common Functions"
    ''' <summary>
    ''' Splits a ContentAlignment into the two axes of a StringFormat. The Left/Center/Right part
    ''' becomes Alignment (Near/Center/Far) and the Top/Middle/Bottom part becomes LineAlignment;
    ''' for example, MiddleRight gives Alignment Far and LineAlignment Center. A value outside the
    ''' nine cases leaves both locals at their default, Near, which is top left. Each call returns a
    ''' new StringFormat.
    ''' </summary>
    Private Function AlignConvert(ByVal alignement As ContentAlignment) As StringFormat
        Dim Align As New StringFormat
        Dim StringAlign As StringAlignment
        Dim StringLineAlign As StringAlignment

        Select Case alignement
            Case System.Drawing.ContentAlignment.TopLeft : StringAlign = System.Drawing.StringAlignment.Near : StringLineAlign = System.Drawing.StringAlignment.Near
            Case System.Drawing.ContentAlignment.TopCenter : StringAlign = System.Drawing.StringAlignment.Center : StringLineAlign = System.Drawing.StringAlignment.Near
            Case System.Drawing.ContentAlignment.TopRight : StringAlign = System.Drawing.StringAlignment.Far : StringLineAlign = System.Drawing.StringAlignment.Near
            Case System.Drawing.ContentAlignment.MiddleLeft : StringAlign = System.Drawing.StringAlignment.Near : StringLineAlign = System.Drawing.StringAlignment.Center
            Case System.Drawing.ContentAlignment.MiddleCenter : StringAlign = System.Drawing.StringAlignment.Center : StringLineAlign = System.Drawing.StringAlignment.Center
            Case System.Drawing.ContentAlignment.MiddleRight : StringAlign = System.Drawing.StringAlignment.Far : StringLineAlign = System.Drawing.StringAlignment.Center
            Case System.Drawing.ContentAlignment.BottomLeft : StringAlign = System.Drawing.StringAlignment.Near : StringLineAlign = System.Drawing.StringAlignment.Far
            Case System.Drawing.ContentAlignment.BottomCenter : StringAlign = System.Drawing.StringAlignment.Center : StringLineAlign = System.Drawing.StringAlignment.Far
            Case System.Drawing.ContentAlignment.BottomRight : StringAlign = System.Drawing.StringAlignment.Far : StringLineAlign = System.Drawing.StringAlignment.Far
        End Select

        Align.Alignment = StringAlign
        Align.LineAlignment = StringLineAlign

        Return Align
    End Function

    ''' <summary>
    ''' Reads the skin file named in My.Settings one record at a time with a BinaryFormatter. The
    ''' records carry no keys or lengths, so the order of reads below is the file format itself. A
    ''' change here must match the writer exactly, including which records are absent when a flag is
    ''' False or an opacity is 0. With no active desktop, an empty path or a missing file,
    ''' LoadDefaultValues runs instead.
    ''' </summary>
    Public Sub LoadConfig()
        Dim DesktopStream As FileStream
        Dim DesktopReader As BinaryFormatter
        ' Never assigned, so these keep their zero values: Point (0,0), Size 0x0 and Color.Empty.
        ' They are used wherever a record deserializes to Nothing.
        Dim DefaultPoint As Point, DefaultSize As Size, DefaultColor As Color

        If My.Settings.desktopActive AndAlso My.Settings.desktopFile <> String.Empty AndAlso File.Exists(My.Settings.desktopFile) Then
            ' Set before the Try so the Catch can tell whether the file was opened and needs
            ' closing.
            DesktopStream = Nothing
            Try
                DesktopStream = New FileStream(My.Settings.desktopFile, FileMode.Open)
                DesktopReader = New BinaryFormatter
                ' Limits what the file may create to the SkinBinder list; a record of any other
                ' type throws and ends in the Catch below.
                DesktopReader.Binder = New SkinBinder

                ' The first five records are read only to move the stream past them; their values
                ' are not kept.
                DesktopReader.Deserialize(DesktopStream).ToString()
                DesktopReader.Deserialize(DesktopStream).ToString()
                DesktopReader.Deserialize(DesktopStream).ToString()
                DesktopReader.Deserialize(DesktopStream).ToString()
                DesktopReader.Deserialize(DesktopStream).ToString()
                ' Each element block starts with its Boolean flag, and the records after it are
                ' present in the file only when it is True.
                _BackgroundImageDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _BackgroundImageDisplay Then
                    _BackgroundImage = DirectCast(DesktopReader.Deserialize(DesktopStream), Bitmap)
                    ' A boxed Point unboxes to Point?, and a Nothing record falls back to
                    ' DefaultPoint. A record of another type throws InvalidCastException, and the
                    ' whole load goes to the Catch.
                    _BackgroundImagePosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _BackgroundImageSize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                Else
                    _BackgroundImage = Nothing
                End If
                _WeatherIconDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _WeatherIconDisplay Then
                    _WeatherIconPosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _WeatherIconSize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                End If
                _ForecastDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _ForecastDisplay Then
                    _ForecastPosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    ' One record between the forecast position and its colour is read and
                    ' discarded.
                    DesktopReader.Deserialize(DesktopStream)
                    _ForecastColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    ' CByte throws OverflowException for a stored number outside 0 to 255, which
                    ' ends in the Catch. With 0 the next record is the spacing, not a shadow
                    ' colour.
                    _ForecastShadowOpacity = CByte(DesktopReader.Deserialize(DesktopStream))
                    If _ForecastShadowOpacity > 0 Then
                        _ForecastShadowColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    End If
                    _ForecastSpace = CInt(DesktopReader.Deserialize(DesktopStream))
                End If
                _TemperatureDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _TemperatureDisplay Then
                    _TemperaturePosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _TemperatureSize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                    _TemperatureFont = DirectCast(DesktopReader.Deserialize(DesktopStream), Font)
                    ' Alignment is stored as an integer and cast without a range check, so a
                    ' number that is not one of the nine named values is kept as it is.
                    _TemperatureAlign = CType(CInt(DesktopReader.Deserialize(DesktopStream)), ContentAlignment)
                    _TemperatureColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    _TemperatureShadowOpacity = CByte(DesktopReader.Deserialize(DesktopStream))
                    If _TemperatureShadowOpacity > 0 Then
                        _TemperatureShadowColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    End If
                End If
                _WeatherDescriptionDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _WeatherDescriptionDisplay Then
                    _WeatherDescriptionPosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _WeatherDescriptionSize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                    _WeatherDescriptionFont = DirectCast(DesktopReader.Deserialize(DesktopStream), Font)
                    _WeatherDescriptionAlign = CType(CInt(DesktopReader.Deserialize(DesktopStream)), ContentAlignment)
                    _WeatherDescriptionColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    _WeatherDescriptionShadowOpacity = CByte(DesktopReader.Deserialize(DesktopStream))
                    If _WeatherDescriptionShadowOpacity > 0 Then
                        _WeatherDescriptionShadowColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    End If
                End If
                _InformationDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _InformationDisplay Then
                    _InformationPosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _InformationSize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                    _InformationFont = DirectCast(DesktopReader.Deserialize(DesktopStream), Font)
                    _InformationAlign = CType(CInt(DesktopReader.Deserialize(DesktopStream)), ContentAlignment)
                    _InformationColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    _InformationShadowOpacity = CByte(DesktopReader.Deserialize(DesktopStream))
                    If _InformationShadowOpacity > 0 Then
                        _InformationShadowColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    End If
                    _InformationElementsCount = CInt(DesktopReader.Deserialize(DesktopStream))
                End If
                _CityDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _CityDisplay Then
                    _CityPosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _CitySize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                    _CityFont = DirectCast(DesktopReader.Deserialize(DesktopStream), Font)
                    _CityAlign = CType(CInt(DesktopReader.Deserialize(DesktopStream)), ContentAlignment)
                    _CityColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    _CityShadowOpacity = CByte(DesktopReader.Deserialize(DesktopStream))
                    If _CityShadowOpacity > 0 Then
                        _CityShadowColor = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Color?), DefaultColor)
                    End If
                End If
                _ForegroundImageDisplay = CBool(DesktopReader.Deserialize(DesktopStream))
                If _ForegroundImageDisplay Then
                    _ForegroundImage = DirectCast(DesktopReader.Deserialize(DesktopStream), Bitmap)
                    _ForegroundImagePosition = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Point?), DefaultPoint)
                    _ForegroundImageSize = If(DirectCast(DesktopReader.Deserialize(DesktopStream), Size?), DefaultSize)
                Else
                    _ForegroundImage = Nothing
                End If
                ' Closed here only after every record was read; the Catch closes it on failure.
                DesktopStream.Close()
            Catch
                If DesktopStream IsNot Nothing Then DesktopStream.Close()
                ' Any exception ends here: opening the file, a type refused by SkinBinder, a
                ' failed cast, or a file that ends early. Fields assigned before the failing
                ' record keep their new values unless LoadDefaultValues overwrites them.
                LoadDefaultValues()
            End Try
        Else
            LoadDefaultValues()
        End If
    End Sub

    ''' <summary>
    ''' Scales bmp to fit inside a rectWidth x rectHeight box, keeping its aspect ratio, and returns
    ''' a new Bitmap the caller owns; bmp itself is not changed. ratioType adds the box shape (0
    ''' square, 1 wider, 2 taller) to the image shape (0 square, 4 wider, 8 taller), so each Case
    ''' below is one pairing of the two.
    ''' </summary>
    Public Function ResizeImage(ByVal bmp As Image, ByVal rectWidth As Integer, ByVal rectHeight As Integer) As Image
        Dim ratioType As Integer
        ' In VB, "/" on two Integers gives a Double, so a 300x100 box gives 3.0 here, not an
        ' integer quotient.
        Dim rectRatio As Double = rectWidth / rectHeight
        If rectRatio = 1 Then
            ratioType = 0
        ElseIf rectRatio > 1 Then
            ratioType = 1
        ElseIf rectRatio < 1 Then
            ratioType = 2
        End If
        Dim bmpRatio As Double = bmp.Width / bmp.Height
        If bmpRatio = 1 Then
            ratioType += 0
        ElseIf bmpRatio > 1 Then
            ratioType += 4
        ElseIf bmpRatio < 1 Then
            ratioType += 8
        End If

        Select Case ratioType
            ' Square image in a square box takes the box size; cases 1 and 2 make it a square on
            ' the box's shorter side, e.g. 300x100 gives 100x100.
            Case 0
                Return New Bitmap(bmp, rectWidth, rectHeight)
            Case 1
                Return New Bitmap(bmp, rectHeight, rectHeight)
            Case 2
                Return New Bitmap(bmp, rectWidth, rectWidth)
            ' Wide image in a wide box: it tries full width first, else fits the height. For
            ' 400x200 into 300x100, the height at full width is 200/(400/300)=150, which is not
            ' below 100. The width at full height is then 400/(200/100)=200, giving 200x100.
            Case 5
                If (bmp.Height / (bmp.Width / rectWidth)) < rectHeight Then
                    ' CInt rounds to the nearest integer, with halves going to even, so a computed
                    ' 62.5 becomes 62.
                    Return New Bitmap(bmp, rectWidth, CInt(bmp.Height / (bmp.Width / rectWidth)))
                Else
                    Return New Bitmap(bmp, CInt(bmp.Width / (bmp.Height / rectHeight)), rectHeight)
                End If
            ' A wide image in a square or tall box is limited by the width; 400x200 into 100x100
            ' gives 100 by 200/(400/100)=50.
            Case 4, 6
                Return New Bitmap(bmp, rectWidth, CInt(bmp.Height / (bmp.Width / rectWidth)))
            ' A tall image in a square or wide box is limited by the height; 200x400 into 100x100
            ' gives 200/(400/100)=50 by 100.
            Case 8, 9
                Return New Bitmap(bmp, CInt(bmp.Width / (bmp.Height / rectHeight)), rectHeight)
            ' Tall image in a tall box, mirroring case 5. For 200x400 into 100x300, the width at
            ' full height is 200/(400/300)=150, which is not below 100. So the width becomes 100
            ' and the height 400/(200/100)=200, giving 100x200.
            Case 10
                If (bmp.Width / (bmp.Height / rectHeight)) < rectWidth Then
                    Return New Bitmap(bmp, CInt(bmp.Width / (bmp.Height / rectHeight)), rectHeight)
                Else
                    Return New Bitmap(bmp, rectWidth, CInt(bmp.Height / (bmp.Width / rectWidth)))
                End If
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Lets a skin file's BinaryFormatter make only the types a skin holds: any other type stops the read.
    ''' </summary>
    Public Class SkinBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' Besides the skin's own record types, Single, Byte(), FontStyle and GraphicsUnit are
        ''' listed for the members carried inside Font and Bitmap records.
        ''' </summary>
        Private Shared ReadOnly SkinTypes() As Type = {GetType(String), GetType(Boolean), GetType(Byte), GetType(Integer), GetType(Single), GetType(Byte()),
                                                      GetType(Bitmap), GetType(Point), GetType(Size), GetType(Color), GetType(Font), GetType(FontStyle), GetType(GraphicsUnit)}

        ''' <summary>
        ''' Matches on the type's full name only, ignoring assemblyName, so a record naming a listed
        ''' type from any assembly binds to the local type.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each SkinType As Type In SkinTypes
                If SkinType.FullName = typeName Then Return SkinType
            Next
            ' Ends the Deserialize call in progress, and LoadConfig's Catch then loads the
            ' defaults.
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class
#End Region
End Class
