Imports System.Net

Public Module ModGetData

    ''' <summary>
    ''' One shared forecast for the whole display, replaced on each successful GetMeteo call.
    ''' </summary>
    Public PMeteo As New ClassMeteo.Meteo

    ''' <summary>
    ''' The current conditions, taken from the first reading of the last fetch and blanked after a
    ''' failed one; Meteo shows them and FrmDayInfo reads the town.
    ''' </summary>
    Public NwDay As Date
    Public NwTown As String = String.Empty
    Public NwDescription As String = String.Empty
    Public NwHumidity As String = String.Empty
    Public NwIcone As String = String.Empty
    Public NwPressure As String = String.Empty
    Public NwTemp As String = String.Empty
    Public NwTempMin As String = String.Empty
    Public NwTempMax As String = String.Empty
    Public NwWinDeg As Integer
    Public NwWindSpeed As Double

    ''' <summary>
    ''' True while the detail window is open.
    ''' </summary>
    Public InfoView As Boolean

    ''' <summary>
    ''' The day from which the tiles and the detail window's strip count their days: today, or the
    ''' first reading's day when no reading is left for today.
    ''' </summary>
    Public Function FirstForecastDay() As Date
        Dim First As Date = CDate(PMeteo.list(0).dt_txt)
        Return If(First > Now, First, Now)
    End Function

    ''' <summary>Return forecast data from OpenWeatherMap web query (imperial or metric system); the
    ''' environment variable OPENWEATHERMAP_URL, when set, replaces the service's base address</summary>
    ''' <param name="Clef">Webservice clef access</param>
    ''' <param name="Lat">Latitude</param>
    ''' <param name="Lon">Longitude</param>
    ''' <param name="Lang">Language</param>
    Public Function GetMeteo(ByVal Clef As String, ByVal Lat As String, ByVal Lon As String, ByVal Lang As String, ByVal Metric As Boolean) As Boolean
        Try

            Using web As New WebClient()
                ' Units default to imperial; only Metric = True asks for metric.
                Dim Utype As String = "imperial"
                If Metric Then Utype = "metric"
                Dim data As Byte() = web.DownloadData(String.Format(If(Environment.GetEnvironmentVariable("OPENWEATHERMAP_URL"), "https://api.openweathermap.org") + "/data/2.5/forecast?lat={0}&lon={1}&exclude=minutely&lang={2}&units={3}&appid={4}", Lat, Lon, Lang, Utype, Clef))
                Dim ret As String = New System.Text.UTF8Encoding().GetString(data)
                Console.WriteLine(ret)

                PMeteo = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ClassMeteo.Meteo)(ret)

                Return True
            End Using

        Catch ex As Exception
            ' Any failure clears the previous forecast as well, so readers of PMeteo must check
            ' for Nothing and not rely on older data.
            PMeteo = Nothing
            Console.WriteLine(ex.Message)
            Return False
        End Try

    End Function


End Module
