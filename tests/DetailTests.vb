Public Class DetailTests

    ''' <summary>
    ''' A click on the control opens the detail window below it, rounded, in the
    ''' control's colours, with the first reading and the custom pictures; a click on the window
    ''' closes it and a click on a day tile opens it again.
    ''' </summary>
    <Fact>
    Public Sub ClickOpensAndClosesTheDetailWindow()
        PMeteo = Forecast(3, 3, 3, 3, 3)
        NwIcone = "10d"
        NwTown = "Town"
        Dim Rain As New Bitmap(4, 4)
        Using F As New Form(), M As New Meteo With {.BackColor = Color.Navy, .ForeColor = Color.White, .DeltaLeft = 10, .DeltaTop = 20, .PosDetail = Meteo.TypePosDetail.Right, .RoundPos = Meteo.TypeViewRound.All, .DayRain = Rain, .CityAutoLocation = False}
            F.Controls.Add(M)
            F.Show()
            M.EnableMeteo = True
            CallPrivate(M, "OnClick", EventArgs.Empty)
            Dim W As FrmDayInfo = Application.OpenForms.OfType(Of FrmDayInfo).Single()
            Assert.True(InfoView)
            Assert.Equal(New Point(10 + M.Left, 20 + M.Top + M.Height + 5), W.Location)
            Assert.Equal(Color.Navy, W.BackColor)
            Assert.Equal(Color.White, W.Label_Town.ForeColor)
            Assert.False(W.Region.IsVisible(1, 1))
            Assert.Equal("Town", W.Label_Town.Text)
            Assert.Same(Rain, W.PictureBox_Day2.Image)

            CallPrivate(W.Label_Town, "OnClick", EventArgs.Empty)
            Assert.False(InfoView)
            Assert.True(W.IsDisposed)

            M.View = Meteo.TypeView.SeveralDays
            CallPrivate(M.Panel_MultiDays.Controls(0), "OnClick", EventArgs.Empty)
            Assert.True(InfoView)
            CallPrivate(M, "OnClick", EventArgs.Empty)
            Assert.False(InfoView)
        End Using
    End Sub

    ''' <summary>
    ''' Plus and Minus stop at the ends of the list; the wind is shown in the chosen units; the
    ''' strip names today and the next four days, or from tomorrow when no reading is left today.
    ''' </summary>
    <Fact>
    Public Sub DetailWindowStepsThroughTheReadings()
        Dim Strip = Function(W As FrmDayInfo) {W.Label1.Text, W.Label2.Text, W.Label3.Text, W.Label4.Text, W.Label5.Text}
        PMeteo = Forecast(1, 2, 3, 1, 1)
        Using W As New FrmDayInfo With {.Metric = True}
            W.Show()
            W.Button_Moins.PerformClick()
            Assert.Equal("0°", W.Label_Temp.Text)
            Assert.Equal(CStr(3.6) & " Km/H", W.Label_Wind.Text)
            For I As Integer = 1 To 8
                W.Button_Plus.PerformClick()
            Next
            Assert.Equal("7°", W.Label_Temp.Text)
            Assert.Equal(Enumerable.Range(0, 5).Select(Function(I) Format(Date.Today.AddDays(I), "ddd d")), Strip(W))
        End Using
        PMeteo = Forecast(0, 1, 1, 1, 1, 1)
        Using W As New FrmDayInfo
            W.Show()
            Assert.Equal(Enumerable.Range(1, 5).Select(Function(I) Format(Date.Today.AddDays(I), "ddd d")), Strip(W))
        End Using
    End Sub

    <Fact>
    Public Sub WindDirectionTextAtItsBounds()
        Dim Direction = Function(Deg As Integer) CStr(CallPrivate(GetType(FrmDayInfo), "GetWindegre", Deg))
        Assert.Equal({"N", "NNE", "NNE", "NE", "NNO", "N", "N", "", ""}, {0, 1, 22, 23, 337, 338, 359, 360, -1}.Select(Direction))
    End Sub

    <Fact>
    Public Sub RoundValueIsClamped()
        Using M As New Meteo
            Assert.Equal({40, 41, 0}, {50, 41, -3}.Select(Function(V)
                                                              M.RoundValue = V
                                                              Return M.RoundValue
                                                          End Function))
        End Using
    End Sub

End Class
