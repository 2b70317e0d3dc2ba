''' <summary>
''' The three views, fed through the shared current values and forecast that a fetch fills.
''' </summary>
Public Class ViewTests

    ''' <summary>
    ''' The icon view fills the control with the picture for the current code: a
    ''' custom picture over the built-in one, day or night by the code's letter.
    ''' </summary>
    <Fact>
    Public Sub IconViewPicksCustomOrBuiltInPicture()
        Dim Day As New Bitmap(4, 4)
        Dim Night As New Bitmap(4, 4)
        Using M As New Meteo With {.DayRain = Day, .NightRain = Night, .CityAutoLocation = False}
            M.EnableMeteo = True
            Dim Shown = Function(Code As String) As Image
                            NwIcone = Code
                            M.View = Meteo.TypeView.OneDayIcon
                            Return M.PictureBox_DayIco.Image
                        End Function
            Assert.Same(Day, Shown("10d"))
            Assert.Equal(DockStyle.Fill, M.PictureBox_DayIco.Dock)
            Assert.Same(Night, Shown("10n"))
            Assert.NotNull(Shown("13d"))
            Assert.Null(Shown("99d"))
        End Using
    End Sub

    ''' <summary>
    ''' The caption cycles through the enabled values, min and max together, and wraps to
    ''' the town after the date or, with the date off, after the last enabled value.
    ''' </summary>
    <Fact>
    Public Sub CaptionsCycleAsTheFlagsSay()
        NwTown = "Town"
        NwDescription = "rain"
        NwTemp = "2.5"
        NwTempMin = "1"
        NwTempMax = "4"
        NwHumidity = "70"
        NwPressure = "1000"
        NwWindSpeed = 3.5
        NwWinDeg = 180
        Dim Captions = Function(M As Meteo, N As Integer) Enumerable.Range(1, N).Select(Function(I)
                                                                                             CallPrivate(M, "NextText_Tick", Nothing, EventArgs.Empty)
                                                                                             Return M.Label_OneDay.Text
                                                                                         End Function).ToArray()
        Using M As New Meteo With {.EnableTemperatureMinMax = True, .EnableHumidity = True, .EnablePressure = True, .EnableWindSpeed = True, .EnableWindCompass = True, .Humidity = "Humidité"}
            Assert.Equal({"Town", "rain", "Temperature 2.5°", "Min Temperature 1°", "Max Temperature 4°", "Humidité 70%", "Pressure 1000", "Wind Speed " & CStr(3.5), "Wind Direction 180°", Now.ToShortDateString, "Town"}, Captions(M, 11))
        End Using
        Using M As New Meteo With {.EnableDate = False, .EnableWindSpeed = True}
            Assert.Equal({"Town", "rain", "Temperature 2.5°", "Wind Speed " & CStr(3.5), "Town"}, Captions(M, 5))
        End Using
    End Sub

    ''' <summary>
    ''' No tile before the first fetch, then one tile per day from today, with the day's third
    ''' reading when it has more than two and its last one otherwise; DetailSeveralDays, ShowPic and
    ''' the units' wind speed reach the tiles. With no reading left today the tiles start tomorrow,
    ''' and each redraw releases the old tiles.
    ''' </summary>
    <Fact>
    Public Sub SeveralDaysShowsOneTilePerDay()
        PMeteo = New ClassMeteo.Meteo
        Using M As New Meteo With {.NbDaysView = Meteo.MultiViews.Day3, .CityAutoLocation = False}
            M.EnableMeteo = True
            M.View = Meteo.TypeView.SeveralDays
            Assert.Empty(M.Panel_MultiDays.Controls)
            PMeteo = Forecast(2, 4, 1)
            M.DetailSeveralDays = True
            M.ShowPic = Meteo.TypeImage.Zoom
            Dim Tiles As ControlDays() = M.Panel_MultiDays.Controls.OfType(Of ControlDays).ToArray()
            Assert.Equal({"1.0°", "4.0°", "6.0°"}, Tiles.Select(Function(T) T.MeteoTemp))
            Assert.Equal(Enumerable.Range(0, 3).Select(Function(I) Format(Date.Today.AddDays(I), "dddd d")), Tiles.Select(Function(T) T.MeteoDate))
            Assert.All(Tiles, Sub(T) Assert.True(T.MeteoDetail AndAlso T.ShowPic = PictureBoxSizeMode.Zoom AndAlso T.MeteoWinSpeed = 4))

            PMeteo = Forecast(0, 2, 4, 1)
            M.Units = Meteo.TypeUnits.Imperial
            M.Refresh()
            Dim Later As ControlDays() = M.Panel_MultiDays.Controls.OfType(Of ControlDays).ToArray()
            Assert.Equal(Enumerable.Range(1, 3).Select(Function(I) Format(Date.Today.AddDays(I), "dddd d")), Later.Select(Function(T) T.MeteoDate))
            Assert.All(Later, Sub(T) Assert.Equal(1, T.MeteoWinSpeed))
            Assert.All(Tiles, Sub(T) Assert.True(T.IsDisposed))
        End Using
    End Sub

End Class
