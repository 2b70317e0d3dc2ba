Imports System.Net

Public Module ModGetData

    ''' <summary>
    ''' One shared forecast for the whole display, replaced on each successful GetMeteo call.
    ''' </summary>
    Public PMeteo As New ClassMeteo.Meteo

    ''' <summary>Return forecast data from OpenWeatherMap web query (imperial or metric system)</summary>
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
                Dim data As Byte() = web.DownloadData(String.Format("https://api.openweathermap.org/data/2.5/forecast?lat={0}&lon={1}&exclude=minutely&lang={2}&units={3}&appid={4}", Lat, Lon, Lang, Utype, Clef))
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
