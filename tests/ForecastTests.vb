''' <summary>
''' The fetch, through the forecast stand-in that test.sh starts (OPENWEATHERMAP_URL).
''' </summary>
Public Class ForecastTests

    ''' <summary>
    ''' The forecast for the coordinates, covering today and the next four days, in the
    ''' chosen units; a wrong key gives False and no forecast.
    ''' </summary>
    <Fact>
    Public Sub GetMeteoFillsTheForecastOrFails()
        Assert.True(GetMeteo(Key, "48.85", "2.35", "en", True))
        Dim Metric As ClassMeteo.Meteo = PMeteo
        Assert.Equal("48.85°N 2.35°E", Metric.city.name)
        Assert.All(Enumerable.Range(0, 5), Sub(Day) Assert.Contains(Metric.list, Function(R) CDate(R.dt_txt).Date = Date.Today.AddDays(Day)))

        Assert.True(GetMeteo(Key, "48.85", "2.35", "en", False))
        Assert.InRange(PMeteo.list(0).main.temp - (Metric.list(0).main.temp * 9 / 5 + 32), -0.05, 0.05)

        Assert.False(GetMeteo("wrong", "48.85", "2.35", "en", True))
        Assert.Null(PMeteo)
    End Sub

    ''' <summary>
    ''' The first timer tick fetches for CityLat/CityLon in the chosen units and fills the
    ''' Now values and MeteoData.
    ''' </summary>
    <Fact>
    Public Sub MeteoFetchesOnItsFirstTick()
        Using F As New Form(), M As New Meteo With {.APIKey = Key, .CityAutoLocation = False, .CityLat = "45.5", .CityLon = "-73.57", .Units = Meteo.TypeUnits.Imperial}
            F.Controls.Add(M)
            F.Show()
            M.EnableMeteo = True
            Assert.True(WaitFor(Function() M.NowTown = "45.50°N 73.57°W", 15))
            Dim Reading As ClassMeteo.List = M.MeteoData.list(0)
            Assert.Equal(CDate(Reading.dt_txt), M.NowDate)
            Assert.Equal(CStr(Reading.main.humidity), M.NowHumidity)
            Assert.Equal(CStr(Reading.wind.deg), M.NowWindCompass)

            Assert.True(GetMeteo(Key, "45.5", "-73.57", "En", True))
            Assert.InRange(CDbl(M.NowTemperature) - (PMeteo.list(0).main.temp * 9 / 5 + 32), -0.05, 0.05)
        End Using
    End Sub

    ''' <summary>
    ''' With CityAutoLocation on, the location device's position is fetched as soon as it
    ''' is ready, before the first timer tick; without a position there is none; the position
    ''' keeps a dot decimal in a comma culture.
    ''' </summary>
    <Fact>
    Public Sub AutoLocationFeedsTheFetch()
        Environment.SetEnvironmentVariable("GEO_POSITION", Nothing)
        Using F As New Form(), M As New Meteo With {.APIKey = Key}
            Assert.Equal(String.Empty, M.GetLocationProperty())
            Environment.SetEnvironmentVariable("GEO_POSITION", "-33.87;151.21")
            Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
            Try
                Assert.Equal("-33.87;151.21", M.GetLocationProperty())
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = Culture
            End Try
            F.Controls.Add(M)
            F.Show()
            M.EnableMeteo = True
            Assert.True(WaitFor(Function() M.NowTown = "33.87°S 151.21°E", 4))
        End Using
        Environment.SetEnvironmentVariable("GEO_POSITION", Nothing)
    End Sub

    ''' <summary>
    ''' A wrong key shows the error picture and blank Now values; EnableMeteo = False then
    ''' clears the view.
    ''' </summary>
    <Fact>
    Public Sub WrongKeyShowsTheErrorPicture()
        NwTown = "Town"
        Using F As New Form(), M As New Meteo With {.APIKey = "wrong", .CityAutoLocation = False, .CityLat = "10", .CityLon = "10"}
            F.Controls.Add(M)
            F.Show()
            M.EnableMeteo = True
            Assert.True(WaitFor(Function() M.NowTown = String.Empty, 15))
            Assert.True(WaitFor(Function() M.PictureBox_MeteoOne.Image IsNot Nothing, 2))
            Assert.Equal(String.Empty, M.NowTemperature)
            Assert.Null(M.MeteoData)

            M.EnableMeteo = False
            Assert.Null(M.PictureBox_MeteoOne.Image)
            Assert.Equal(String.Empty, M.Label_OneDay.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Without an API key meteo switches itself off at the first tick, and the next tick
    ''' hides the views.
    ''' </summary>
    <Fact>
    Public Sub NoKeySwitchesMeteoOff()
        Using F As New Form(), M As New Meteo With {.CityAutoLocation = False}
            F.Controls.Add(M)
            F.Show()
            M.EnableMeteo = True
            Assert.True(WaitFor(Function() Not M.EnableMeteo, 15))
            Assert.True(WaitFor(Function() Not M.TableLayoutPanel_OneDay.Visible, 15))
            Assert.False(M.Panel_MultiDays.Visible)
            Assert.False(M.PictureBox_DayIco.Visible)
        End Using
    End Sub

End Class
