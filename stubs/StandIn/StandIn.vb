' STAND-IN: a small replacement for the weather service and the update server, so that the
' program can be tried on a machine that cannot reach them. It is not the real service; its
' weather is computed from locations.txt beside this program and from each request.
' It listens on port 80 of this machine (the program pings the host part of its addresses, and
' a port in them would make that fail) and answers:
'   /weather/local/CODE?cc=*&unit=m|i&dayf=N  the current conditions and N forecast days of CODE
'   /search/search?where=TEXT                 a <loc id="CODE">name</loc> for each location whose
'                                             name holds TEXT
'   /updates/PATH                             the file PATH of the folder given as first argument
'                                             (default: updates), served as it is
' Usage: mono StandIn.exe [updates folder] [listener prefix, default http://*:80/]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

Module StandIn
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>
    ''' Day icon, night icon, day text, night text, precipitation probability.
    ''' </summary>
    Private ReadOnly Conditions()() As String = {
        New String() {"32", "31", "Sunny", "Clear", "0"},
        New String() {"30", "29", "Partly Cloudy", "Partly Cloudy", "10"},
        New String() {"28", "27", "Mostly Cloudy", "Mostly Cloudy", "20"},
        New String() {"26", "26", "Cloudy", "Cloudy", "30"},
        New String() {"11", "11", "Showers", "Showers", "60"},
        New String() {"12", "12", "Rain", "Rain", "80"},
        New String() {"4", "47", "Thunderstorms", "Thunderstorms", "70"},
        New String() {"20", "20", "Fog", "Fog", "10"},
        New String() {"14", "46", "Light Snow", "Light Snow", "60"},
        New String() {"34", "33", "Fair", "Fair", "0"}}

    Private ReadOnly Compass() As String = {"N", "NNE", "NE", "ENE", "E", "ESE", "SE", "SSE", "S", "SSW", "SW", "WSW", "W", "WNW", "NW", "NNW"}

    Private ReadOnly Locations As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
    Private UpdatesFolder As String = "updates"

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then UpdatesFolder = args(0)
        For Each Line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "locations.txt"))
            If Line.Trim = String.Empty OrElse Line.StartsWith("//") Then Continue For
            Dim Fields() As String = Line.Split(";"c)
            Locations(Fields(0)) = Fields
        Next

        Dim Listener As New HttpListener
        Listener.Prefixes.Add(If(args.Length > 1, args(1), "http://*:80/"))
        Listener.Start()
        Console.WriteLine("Stand-in listening; updates from " & Path.GetFullPath(UpdatesFolder))
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Try
                Answer(Context)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            Context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal Context As HttpListenerContext)
        Dim Request As HttpListenerRequest = Context.Request
        Dim UrlPath As String = Uri.UnescapeDataString(Request.Url.AbsolutePath)
        Console.WriteLine(Request.Url.PathAndQuery)

        If UrlPath.StartsWith("/weather/local/") Then
            Dim Fields() As String = Nothing
            If Locations.TryGetValue(UrlPath.Substring(15), Fields) Then
                Reply(Context, 200, "text/xml", LocalWeather(Fields, Request.QueryString("unit") = "i", CInt(If(Request.QueryString("dayf"), "0"))).ToString)
            Else
                Reply(Context, 404, "text/xml", "<error><err type=""1"">Invalid location provided.</err></error>")
            End If

        ElseIf UrlPath = "/search/search" Then
            Dim Text As String = If(Request.QueryString("where"), String.Empty).Trim
            Dim Result As New XElement("search",
                From Fields In Locations.Values
                Where Text <> String.Empty AndAlso (Fields(1) & ", " & Fields(2)).IndexOf(Text, StringComparison.OrdinalIgnoreCase) >= 0
                Select New XElement("loc", New XAttribute("id", Fields(0)), New XAttribute("type", "1"), Fields(1) & ", " & Fields(2)))
            Reply(Context, 200, "text/xml", Result.ToString)

        ElseIf UrlPath.StartsWith("/updates/") AndAlso Not UrlPath.Contains("..") AndAlso File.Exists(Path.Combine(UpdatesFolder, UrlPath.Substring(9))) Then
            Dim FilePath As String = Path.Combine(UpdatesFolder, UrlPath.Substring(9))
            Reply(Context, 200, If(FilePath.EndsWith(".htm"), "text/html", "application/octet-stream"), File.ReadAllBytes(FilePath))

        Else
            Reply(Context, 404, "text/plain", "Not found")
        End If
    End Sub

    Private Sub Reply(ByVal Context As HttpListenerContext, ByVal Status As Integer, ByVal ContentType As String, ByVal Text As String)
        Reply(Context, Status, ContentType & "; charset=utf-8", New UTF8Encoding(False).GetBytes(Text))
    End Sub

    Private Sub Reply(ByVal Context As HttpListenerContext, ByVal Status As Integer, ByVal ContentType As String, ByVal Body() As Byte)
        Context.Response.KeepAlive = False
        Context.Response.StatusCode = Status
        Context.Response.ContentType = ContentType
        Context.Response.ContentLength64 = Body.Length
        Context.Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub

    ''' <summary>
    ''' The answer for one location, in metric or imperial units, with Days forecast days that
    ''' vary from the location's values day by day.
    ''' </summary>
    Private Function LocalWeather(ByVal Fields() As String, ByVal Imperial As Boolean, ByVal Days As Integer) As XElement
        Dim Temperature As Double = CDbl(Fields(3)), Humidity As Integer = CInt(Fields(4)), Pressure As Double = CDbl(Fields(5))
        Dim Wind As Double = CDbl(Fields(6)), WindDegrees As Integer = CInt(Fields(7)), Visibility As Double = CDbl(Fields(8))
        Dim UV As Integer = CInt(Fields(9)), First As Integer = CInt(Fields(10))

        Dim Degrees = Function(c As Double) CStr(Math.Round(If(Imperial, c * 9 / 5 + 32, c)))
        Dim Distance = Function(km As Double) CStr(Math.Round(If(Imperial, km * 0.621371, km)))
        Dim WindElement = Function(Speed As Double) New XElement("wind", New XElement("s", Distance(Speed)), New XElement("gust", "N/A"), New XElement("d", WindDegrees), New XElement("t", Compass(CInt(Math.Round(WindDegrees / 22.5)) Mod 16)))
        Dim Updated As String = DateTime.Now.ToString("M/d/yy h:mm tt", Inv) & " Local Time"
        Dim Current() As String = Conditions(First Mod Conditions.Length)

        Dim Forecast As New XElement("dayf", New XElement("lsup", Updated))
        For d As Integer = 0 To Days - 1
            Dim Day As DateTime = DateTime.Today.AddDays(d)
            Dim Condition() As String = Conditions((First + d) Mod Conditions.Length)
            Dim Part = Function(Night As Boolean) New XElement("part", New XAttribute("p", If(Night, "n", "d")),
                New XElement("icon", Condition(If(Night, 1, 0))),
                New XElement("t", Condition(If(Night, 3, 2))),
                WindElement(Wind + (d Mod 5) * 2 - If(Night, 3, 0)),
                New XElement("bt", Condition(If(Night, 3, 2))),
                New XElement("ppcp", Math.Min(100, CInt(Condition(4)) + (d Mod 3) * 5)),
                New XElement("hmid", Math.Min(100, Humidity - 10 + (d Mod 4) * 3 + If(Night, 10, 0))))
            Forecast.Add(New XElement("day", New XAttribute("d", d), New XAttribute("t", Day.ToString("dddd", Inv)), New XAttribute("dt", Day.ToString("MMM d", Inv)),
                New XElement("hi", Degrees(Temperature + 3 - (d Mod 4))),
                New XElement("low", Degrees(Temperature - 4 - (d Mod 3))),
                New XElement("sunr", "8:30 AM"),
                New XElement("suns", "4:55 PM"),
                Part(False), Part(True)))
        Next

        Return New XElement("weather", New XAttribute("ver", "2.0"),
            New XElement("head",
                New XElement("locale", "en_US"),
                New XElement("ut", If(Imperial, "F", "C")),
                New XElement("ud", If(Imperial, "mi", "km")),
                New XElement("us", If(Imperial, "mph", "km/h")),
                New XElement("up", If(Imperial, "in", "mb")),
                New XElement("ur", If(Imperial, "in", "mm"))),
            New XElement("loc", New XAttribute("id", Fields(0)), New XElement("dnam", Fields(1) & ", " & Fields(2))),
            New XElement("cc",
                New XElement("lsup", Updated),
                New XElement("obst", Fields(1) & ", " & Fields(2)),
                New XElement("tmp", Degrees(Temperature)),
                New XElement("flik", Degrees(Temperature - Wind / 10)),
                New XElement("t", Current(2)),
                New XElement("icon", Current(0)),
                New XElement("bar", New XElement("r", If(Imperial, (Pressure * 0.02953).ToString("0.00", Inv), CStr(Pressure))), New XElement("d", "steady")),
                WindElement(Wind),
                New XElement("hmid", Humidity),
                New XElement("vis", Distance(Visibility)),
                New XElement("uv", New XElement("i", UV), New XElement("t", If(UV < 3, "Low", If(UV < 6, "Moderate", "High")))),
                New XElement("dewp", Degrees(Temperature - (100 - Humidity) / 5))),
            Forecast)
    End Function
End Module
