' The host's part: a form holding one Meteo control, set up from the command line.
' Example.exe APIKEY [OneDayIcon|OneDay|SeveralDays] [Metric|Imperial] [LAT LON]
' Without LAT LON the control finds its own position through the location device.
Module Program
    Sub Main(ByVal Args As String())
        Dim M As New MeteoControl.Meteo() With {.Dock = DockStyle.Fill, .APIKey = Args(0)}
        If Args.Length > 1 Then M.View = [Enum].Parse(GetType(MeteoControl.Meteo.TypeView), Args(1))
        If Args.Length > 2 Then M.Units = [Enum].Parse(GetType(MeteoControl.Meteo.TypeUnits), Args(2))
        If Args.Length > 4 Then
            M.CityAutoLocation = False
            M.CityLat = Args(3)
            M.CityLon = Args(4)
        End If
        M.EnableMeteo = True
        Dim F As New Form() With {.Text = "Meteo", .ClientSize = New Size(600, 220)}
        F.Controls.Add(M)
        ' The detail window is placed in screen coordinates: the host gives where its control's parent is.
        AddHandler F.Shown, Sub()
                                 Dim Origin As Point = F.PointToScreen(Point.Empty)
                                 M.DeltaLeft = Origin.X
                                 M.DeltaTop = Origin.Y
                             End Sub
        Application.Run(F)
    End Sub
End Module
