' Stand-in for the forecast web service (5-day/3-hour forecast), which this machine cannot reach.
' It answers GET /data/2.5/forecast on 127.0.0.1 with the query that GetMeteo sends (lat, lon,
' lang, units, appid). The readings are not weather: they are worked out from the latitude, the
' longitude and the time of each reading. Only the fields that ClassMeteo reads are sent.
' Start: mono OpenWeatherMap.exe PORT KEY, then point OPENWEATHERMAP_URL at http://127.0.0.1:PORT
Imports System.Globalization
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

Module ModServer
    Private ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture

    Sub Main(ByVal Args As String())
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://127.0.0.1:" & Args(0) & "/")
        Listener.Start()
        Console.WriteLine("Forecast stand-in on http://127.0.0.1:" & Args(0))
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Code As Integer = 200
            Dim Data As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(Answer(Context.Request, Args(1), Code)))
            Context.Response.StatusCode = Code
            Context.Response.ContentType = "application/json; charset=utf-8"
            Context.Response.OutputStream.Write(Data, 0, Data.Length)
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' 40 readings, one every 3 hours from the start of the current 3-hour slot in local time, so
    ''' that today and the next four days all have readings.
    ''' </summary>
    Private Function Answer(ByVal Request As HttpListenerRequest, ByVal Key As String, ByRef Code As Integer) As Object
        Dim Query As Specialized.NameValueCollection = Request.QueryString
        Dim Lat, Lon As Double
        If Request.Url.AbsolutePath <> "/data/2.5/forecast" Then
            Code = 404
            Return New With {.cod = "404", .message = "Internal error"}
        ElseIf Query("appid") <> Key Then
            Code = 401
            Return New With {.cod = 401, .message = "Invalid API key."}
        ElseIf Not Double.TryParse(Query("lat"), NumberStyles.Float, Invariant, Lat) OrElse Math.Abs(Lat) > 90 Then
            Code = 400
            Return New With {.cod = "400", .message = "wrong latitude"}
        ElseIf Not Double.TryParse(Query("lon"), NumberStyles.Float, Invariant, Lon) OrElse Math.Abs(Lon) > 180 Then
            Code = 400
            Return New With {.cod = "400", .message = "wrong longitude"}
        End If
        Dim Slot As Date = Date.Today.AddHours(Date.Now.Hour - Date.Now.Hour Mod 3)
        Dim Readings As New List(Of Object)
        For I As Integer = 0 To 39
            Readings.Add(Reading(Lat, Lon, Slot.AddHours(3 * I), Query("units") = "imperial", LCase(Query("lang")) = "fr"))
        Next
        Dim Town As String = String.Format(Invariant, "{0:0.00}°{1} {2:0.00}°{3}", Math.Abs(Lat), If(Lat < 0, "S", "N"), Math.Abs(Lon), If(Lon < 0, "W", "E"))
        Return New With {.list = Readings, .city = New With {.name = Town}}
    End Function

    ''' <summary>
    ''' Warmer near the equator, in the local summer and in the afternoon; a slow wave in time and
    ''' place drives the clouds, humidity, pressure and rain; metric gives °C and m/s, imperial °F
    ''' and mph.
    ''' </summary>
    Private Function Reading(ByVal Lat As Double, ByVal Lon As Double, ByVal Time As Date, ByVal Imperial As Boolean, ByVal French As Boolean) As Object
        Dim Hours As Double = (Time.ToUniversalTime() - New Date(1970, 1, 1)).TotalHours
        Dim Solar As Double = ((Hours + Lon / 15) Mod 24 + 24) Mod 24
        Dim Day As Double = Math.Cos(2 * Math.PI * (Solar - 15) / 24)
        Dim Season As Double = Math.Cos(2 * Math.PI * (Time.DayOfYear - 200) / 365)
        Dim Wave As Double = Math.Sin(Lat / 7 + Lon / 10 + Hours / 29)
        Dim Temp As Double = 28 - 0.45 * Math.Abs(Lat) + 0.2 * Lat * Season + 5 * Day
        Dim Clouds As Integer = CInt(50 + 50 * Wave)
        Dim Humidity As Integer = CInt(55 + 30 * Wave - 10 * Day)
        Dim Speed As Double = 1 + 9 * Math.Abs(Math.Sin(Lat / 5 + Hours / 23))
        Dim Icon As String
        If Clouds > 90 Then
            Icon = If(Temp <= 0, "13", If(Temp >= 25, "11", If(Clouds >= 97, "09", "10")))
        ElseIf Humidity >= 90 Then
            Icon = "50"
        Else
            Icon = If(Clouds <= 11, "01", If(Clouds <= 25, "02", If(Clouds <= 50, "03", "04")))
        End If
        Dim Names As String() = If(French,
            {"ciel dégagé", "peu nuageux", "partiellement nuageux", "nuageux", "averses", "pluie", "orage", "neige", "brume"},
            {"clear sky", "few clouds", "scattered clouds", "broken clouds", "shower rain", "rain", "thunderstorm", "snow", "mist"})
        Dim Description As String = Names(Array.IndexOf({"01", "02", "03", "04", "09", "10", "11", "13", "50"}, Icon))
        Dim Degrees = Function(Celsius As Double) Math.Round(If(Imperial, Celsius * 9 / 5 + 32, Celsius), 2)
        Return New With {
            .dt_txt = Time.ToString("yyyy-MM-dd HH:mm:ss", Invariant),
            .main = New With {.temp = Degrees(Temp), .feels_like = Degrees(Temp - 0.3 * Speed), .temp_min = Degrees(Temp - 1.5), .temp_max = Degrees(Temp + 1.5), .pressure = CInt(1013 - 20 * Wave), .humidity = Humidity},
            .weather = {New With {.description = Description, .icon = Icon & If(Solar >= 6 AndAlso Solar < 18, "d", "n")}},
            .clouds = New With {.all = Clouds},
            .wind = New With {.speed = Math.Round(If(Imperial, Speed * 2.23694, Speed), 2), .deg = CInt(((Lon * 3 + Lat * 2 + Hours * 5) Mod 360 + 360) Mod 360) Mod 360}}
    End Function
End Module
