' A weather user control that fetches a forecast in the background and shows it in one of three
' ways: a single icon, a rotating caption strip for one day, or a row of day tiles. A click can
' also open a detail window. Enabling meteo starts Timer_Meteo, and each tick on which the
' interval has elapsed runs Background_Meteo. Its DoWork resolves coordinates (from the device
' when auto location is on), calls GetMeteo and copies the first forecast entry into the Nw
' fields. RunWorkerCompleted then stamps DateCheck and calls AffPicture, which draws the current
' view from those fields and PMeteo, or draws error images when CheckMeteo is False. NextText
' cycles the OneDay captions, and GetIcone maps icon codes to user-supplied or embedded images.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Device.Location
Partial Public Class Meteo

    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' At this point MShowPic still holds its field initializer, Center, so both picture boxes
        ' start in CenterImage mode; a ShowPic value set later by the designer or a caller
        ' re-applies the mode through its setter.
        Select Case MShowPic
            Case TypeImage.Center
                PictureBox_DayIco.SizeMode = PictureBoxSizeMode.CenterImage
                PictureBox_MeteoOne.SizeMode = PictureBoxSizeMode.CenterImage
            Case TypeImage.Zoom
                PictureBox_DayIco.SizeMode = PictureBoxSizeMode.Zoom
                PictureBox_MeteoOne.SizeMode = PictureBoxSizeMode.Zoom
        End Select

    End Sub
    'City
    <Category("City"), Browsable(True), Description("Enable Auto localisation")>
    Public Property CityAutoLocation As Boolean
        Get
            Return MCityAutoLocalisation
        End Get
        Set(ByVal value As Boolean)
            ' Turning auto location on wipes any typed coordinates so the next fetch takes them
            ' from the device, through Watcher_StatusChanged or through GetLocationProperty in
            ' DoWork. Turning it off keeps whatever is stored.
            MCityAutoLocalisation = value
            If MCityAutoLocalisation = True Then
                MCityLat = String.Empty
                MCityLon = String.Empty
            End If
        End Set
    End Property

    <Category("City"), Browsable(True), Description("Entrer Latitude of City")>
    Public Property CityLat As String
        Get
            Return MCityLat
        End Get
        Set(ByVal value As String)
            ' Stored as text and passed unchanged to GetMeteo. Watcher_StatusChanged and DoWork
            ' overwrite it whenever auto location is on, so a value set here only lasts while
            ' CityAutoLocation is False.
            MCityLat = value
        End Set
    End Property

    <Category("City"), Browsable(True), Description("Entrer longitude of City")>
    Public Property CityLon As String
        Get
            Return MCityLon
        End Get
        Set(ByVal value As String)
            ' Paired with CityLat and sent with it to GetMeteo; the same overwrite rule applies
            ' under auto location.
            MCityLon = value
        End Set
    End Property


    'Meteo  
    <Category("Meteo"), Browsable(True), Description("Enable to Get Meteo from API")>
    Public Property EnableMeteo As Boolean
        Get
            Return MEnableMeteo
        End Get
        Set(ByVal value As Boolean)
            MEnableMeteo = value
            ' CheckMeteo is forced True so AffPicture draws the data views rather than the error
            ' image until a fetch reports failure.
            CheckMeteo = True
            ' Backdating DateCheck by a day makes the interval test in Timer_Meteo_Tick pass on
            ' the first tick. For example, with TimeInterval 120 the next check time is yesterday
            ' plus two hours, already past, so a fetch starts at once; this holds for any interval
            ' under 1440 minutes.
            DateCheck = Now().AddDays(-1)
            ' The timer follows the flag. While it runs, Timer_Meteo_Tick either starts fetches
            ' or, once DoWork has cleared MEnableMeteo, hides the views.
            Timer_Meteo.Enabled = MEnableMeteo
            If MEnableMeteo = False Then
                If Background_Meteo.IsBusy Then
                    ' CancelAsync only requests a stop; RunWorkerCompleted still fires afterwards
                    ' and calls AffPicture.
                    Background_Meteo.CancelAsync()
                End If
                NextText.Enabled = False
                PictureBox_DayIco.Image = Nothing
                PictureBox_MeteoOne.Image = Nothing
                Label_OneDay.Text = String.Empty
                ' Existing tiles are blanked in place with "--" placeholders rather than removed,
                ' so the several-days panel keeps its layout while meteo is off.
                For Each c As Days.ControlDays In Panel_MultiDays.Controls
                    c.MeteoIcone = Nothing
                    c.MeteoDate = "--"
                    c.MeteoTemp = "--"
                    c.Refresh()
                Next
            Else
                ' A fresh watcher replaces the field on each enable, because Watcher_StatusChanged
                ' disposes the previous one after its first fix.
                Watcher = New GeoCoordinateWatcher
                If MCityAutoLocalisation Then
                    ' Once the status reaches Ready, the handler stores the coordinates and runs
                    ' Background_Meteo directly, without waiting for the next Timer_Meteo tick.
                    AddHandler Watcher.StatusChanged, AddressOf Watcher_StatusChanged
                    Watcher.Start()
                End If
            End If

        End Set
    End Property


    <Category("Meteo"), Browsable(True), Description("Key Openweathermap")>
    Public Property APIKey As String
        Get
            Return MKey
        End Get
        Set(ByVal value As String)
            ' DoWork passes this key to GetMeteo. With the default String.Empty, DoWork resets the
            ' Nw fields and clears MEnableMeteo instead of fetching.
            MKey = value
        End Set
    End Property

    <Category("Meteo"), Browsable(True), Description("Type Show Picture")>
    Public Property ShowPic As TypeImage
        Get
            Return MShowPic
        End Get
        Set(ByVal value As TypeImage)
            ' Unlike the constructor, the setter also redraws through AffPicture so the new mode
            ' shows at once; day tiles receive the mode when AffPicture rebuilds them.
            MShowPic = value
            Select Case MShowPic
                Case TypeImage.Center
                    PictureBox_DayIco.SizeMode = PictureBoxSizeMode.CenterImage
                    PictureBox_MeteoOne.SizeMode = PictureBoxSizeMode.CenterImage
                Case TypeImage.Zoom
                    PictureBox_DayIco.SizeMode = PictureBoxSizeMode.Zoom
                    PictureBox_MeteoOne.SizeMode = PictureBoxSizeMode.Zoom
            End Select
            AffPicture()
        End Set
    End Property



    <Category("Meteo"), Browsable(True), Description("Interval of Meteo Check API in Minute")>
    Public Property TimeInterval As Integer
        Get
            Return MTimeInterval
        End Get
        Set(ByVal value As Integer)
            ' Minutes between fetches: Timer_Meteo_Tick starts one once DateCheck plus this many
            ' minutes has passed. The value is read on every tick, so a change applies without
            ' restarting anything.
            MTimeInterval = value
        End Set
    End Property

    <Category("Meteo"), Browsable(True), Description("Type of Date Metric/Imperial ")>
    Public Property Units As TypeUnits
        Get
            Return MUnits
        End Get
        Set(ByVal value As TypeUnits)
            ' Read by DoWork as GetMeteo's metric flag, by AffPicture for tile wind speeds and by
            ' Meteo_Click for the detail form. Data already held was fetched in the previous unit
            ' system until the next fetch.
            MUnits = value
        End Set
    End Property

    <Category("Meteo"), Browsable(True), Description("View")>
    Public Property View As TypeView
        Get
            Return MView
        End Get
        Set(ByVal value As TypeView)
            MView = value
            Select Case MView
                Case TypeView.OneDayIcon
                    PictureBox_DayIco.Dock = DockStyle.Fill
                    PictureBox_DayIco.Visible = True
                    TableLayoutPanel_OneDay.Visible = False
                    Panel_MultiDays.Visible = False
                    ' Only the OneDay view rotates captions, so the other two views stop NextText.
                    NextText.Enabled = False
                Case TypeView.OneDay
                    PictureBox_DayIco.Visible = False
                    TableLayoutPanel_OneDay.Dock = DockStyle.Fill
                    TableLayoutPanel_OneDay.Visible = True
                    Panel_MultiDays.Visible = False
                    ' ViewDelay is in seconds and the timer counts milliseconds, so 3 gives 3000
                    ' ms. The interval is read only here, so a later ViewDelay change applies once
                    ' View is set again.
                    NextText.Interval = MViewDelais * 1000
                    NextText.Enabled = True
                Case TypeView.SeveralDays
                    NextText.Enabled = False
                    PictureBox_DayIco.Visible = False
                    TableLayoutPanel_OneDay.Visible = False
                    Panel_MultiDays.Visible = True
                    Panel_MultiDays.Dock = DockStyle.Fill
            End Select
            ' The view switch is followed by a redraw so the newly visible control gets its image
            ' or tiles immediately.
            AffPicture()
        End Set
    End Property

    'View One Day
    <Category("View One Day"), Browsable(True), Description("Enable to view Humidity")>
    Public Property EnableHumidity As Boolean
        Get
            Return MHumidity
        End Get
        Set(ByVal value As Boolean)
            ' The Enable flags in this group are read by NextText_Tick on every tick to decide
            ' which OneDay captions are shown and which are skipped.
            MHumidity = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Enable to view Pressure")>
    Public Property EnablePressure As Boolean
        Get
            Return MPressure
        End Get
        Set(ByVal value As Boolean)
            ' Adds the pressure caption, shown as the stored value with no unit appended.
            MPressure = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Enable to view Date")>
    Public Property EnableDate As Boolean
        Get
            Return MDate
        End Get
        Set(ByVal value As Boolean)
            ' Adds a caption with today's date from the system clock, not the forecast date.
            ' Turning it off also makes the caption cycle wrap straight back to the town.
            MDate = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Enable to view Temperature")>
    Public Property EnableTemperature As Boolean
        Get
            Return MTemperature
        End Get
        Set(ByVal value As Boolean)
            MTemperature = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Enable to view Temperature Mini/Maxi")>
    Public Property EnableTemperatureMinMax As Boolean
        Get
            Return MTemperatureMinMax
        End Get
        Set(ByVal value As Boolean)
            ' One flag covers both the minimum and maximum captions; NextText_Tick skips both
            ' together when it is False.
            MTemperatureMinMax = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Enable to view Wind Compass")>
    Public Property EnableWindCompass As Boolean
        Get
            Return MWindCompass
        End Get
        Set(ByVal value As Boolean)
            ' Adds the wind direction caption, shown in degrees.
            MWindCompass = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Enable to view Wind")>
    Public Property EnableWindSpeed As Boolean
        Get
            Return MWind
        End Get
        Set(ByVal value As Boolean)
            ' Adds the wind speed caption. The value is shown as received, without the 3.6 factor
            ' that the day tiles apply in metric units.
            MWind = value
        End Set
    End Property

    <Category("View One Day"), Browsable(True), Description("Delay between two informations in seconde")>
    Public Property ViewDelay As Integer
        Get
            Return MViewDelais
        End Get
        Set(ByVal value As Integer)
            ' Only copied into NextText.Interval by the View setter, so it is measured in seconds
            ' there.
            MViewDelais = value
        End Set
    End Property

    'View Window Detail

    <Category("View Window Detail"), Browsable(True), Description("Enable to View Detail")>
    Public Property EnableViewWindowDetail As Boolean
        Get
            Return MEnableViewDetail
        End Get
        Set(ByVal value As Boolean)
            ' Meteo_Click opens the detail window only while this is True; the hand cursor marks
            ' the control as clickable.
            MEnableViewDetail = value
            If MEnableViewDetail = True Then
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If
        End Set
    End Property

    <Category("View Window Detail"), Browsable(True), Description("Delta Left : Position of form to Add Delta")>
    Public Property DeltaLeft As Integer
        Get
            Return MDeltaLeft
        End Get
        Set(ByVal value As Integer)
            ' Added to the detail window's computed Left in Meteo_Click, after the PosDetail
            ' alignment.
            MDeltaLeft = value
        End Set
    End Property
    <Category("View Window Detail"), Browsable(True), Description("Delta Top : Position of form to Add Delta")>
    Public Property DeltaTop As Integer
        Get
            Return MDeltaTop
        End Get
        Set(ByVal value As Integer)
            ' Added to the detail window's Top, which already sits 5 pixels below the control's
            ' bottom edge.
            MDeltaTop = value
        End Set
    End Property


    <Category("View Window Detail"), Browsable(True), Description("Pos of Window View Detail")>
    Public Property PosDetail As TypePosDetail
        Get
            Return MPosDetail
        End Get
        Set(ByVal value As TypePosDetail)
            ' In Meteo_Click, Left aligns the detail window's right edge with the control's right
            ' edge, Right aligns its left edge with the control's left edge, and Center offsets it
            ' by half-width terms.
            MPosDetail = value
        End Set
    End Property

    <Category("View Window Detail"), Browsable(True), Description("Border Round Value")>
    Public Property RoundValue As Integer
        Get
            Return MRoundValue
        End Get
        Set(ByVal value As Integer)
            ' Values above 41 become 40 and negatives become 0, so 41 itself passes unchanged. For
            ' example, 50 gives 40, 41 gives 41 and -3 gives 0. The result goes to the detail form
            ' as RoundValue.
            If value > 41 Then
                value = 40
            End If

            If value < 0 Then
                value = 0
            End If

            MRoundValue = value
        End Set
    End Property


    <Category("View Window Detail"), Browsable(True), Description("Border Round Pos")>
    Public Property RoundPos As TypeViewRound
        Get
            Return MRoundPos
        End Get
        Set(ByVal value As TypeViewRound)
            ' Kept in an Integer field and passed to the detail form as RoundPos each time the
            ' form opens.
            MRoundPos = value
        End Set
    End Property


    'View Several Days
    <Category("View Several Days"), Browsable(True), Description("Enable to view Detail")>
    Public Property NbDaysView As MultiViews
        Get
            Return MNbDaysView
        End Get
        Set(ByVal value As MultiViews)
            ' The enum values equal the tile counts (Day3 is 3), so AffPicture splits the panel
            ' into that many tiles and rebuilds them immediately.
            MNbDaysView = value
            AffPicture()
        End Set
    End Property

    <Category("View Several Days"), Browsable(True), Description("Enable to view Detail")>
    Public Property DetailSeveralDays As Boolean
        Get
            Return MDetailFive
        End Get
        Set(ByVal value As Boolean)
            ' Each tile rebuilt by AffPicture receives this value as MeteoDetail.
            MDetailFive = value
            AffPicture()
        End Set
    End Property
    'Picture
    <Category("Pictures"), Browsable(True), Description("Night Broken Clouds")>
    Public Property NightBrokenClouds As Drawing.Image
        Get
            Return MNBrokenClouds
        End Get
        Set(ByVal value As Drawing.Image)
            ' Each picture property overrides one embedded default in GetIcone; while it is
            ' Nothing, GetIcone decodes the built-in bytes instead. All of them are also copied to
            ' the detail form when it opens.
            MNBrokenClouds = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Night Clear Sky")>
    Public Property NightClearSky As Drawing.Image
        Get
            Return MNClearSky
        End Get
        Set(ByVal value As Drawing.Image)
            MNClearSky = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Night Few Clouds")>
    Public Property NightFewClouds As Drawing.Image
        Get
            Return MNFewClouds
        End Get
        Set(ByVal value As Drawing.Image)
            MNFewClouds = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Night Mist")>
    Public Property NightMist As Drawing.Image
        Get
            Return MNMist
        End Get
        Set(ByVal value As Drawing.Image)
            MNMist = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Night Rain")>
    Public Property NightRain As Drawing.Image
        Get
            Return MNRain
        End Get
        Set(ByVal value As Drawing.Image)
            MNRain = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Night Scattered Clouds")>
    Public Property NightScatteredClouds As Drawing.Image
        Get
            Return MNScatteredClouds
        End Get
        Set(ByVal value As Drawing.Image)
            MNScatteredClouds = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Night Shower Rain")>
    Public Property NightShowerRain As Drawing.Image
        Get
            Return MNShowerRain
        End Get
        Set(ByVal value As Drawing.Image)
            MNShowerRain = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Night Snow")>
    Public Property NightSnow As Drawing.Image
        Get
            Return MNSnow
        End Get
        Set(ByVal value As Drawing.Image)
            MNSnow = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Night Thunderstorm")>
    Public Property NightThunderstorm As Drawing.Image
        Get
            Return MNThunderstorm
        End Get
        Set(ByVal value As Drawing.Image)
            MNThunderstorm = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Day Broken Clouds")>
    Public Property DayBrokenClouds As Drawing.Image
        Get
            Return MDBrokenClouds
        End Get
        Set(ByVal value As Drawing.Image)
            ' Day images are chosen for icon codes whose suffix is "d"; night images are chosen
            ' for any other suffix.
            MDBrokenClouds = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Day Clear Sky")>
    Public Property DayClearSky As Drawing.Image
        Get
            Return MDClearSky
        End Get
        Set(ByVal value As Drawing.Image)
            MDClearSky = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Day Few Clouds")>
    Public Property DayFewClouds As Drawing.Image
        Get
            Return MDFewClouds
        End Get
        Set(ByVal value As Drawing.Image)
            MDFewClouds = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Day Mist")>
    Public Property DayMist As Drawing.Image
        Get
            Return MDMist
        End Get
        Set(ByVal value As Drawing.Image)
            MDMist = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Day Rain")>
    Public Property DayRain As Drawing.Image
        Get
            Return MDRain
        End Get
        Set(ByVal value As Drawing.Image)
            MDRain = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Day Scattered Clouds")>
    Public Property DayScatteredClouds As Drawing.Image
        Get
            Return MDScatteredClouds
        End Get
        Set(ByVal value As Drawing.Image)
            MDScatteredClouds = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Day Shower Rain")>
    Public Property DayShowerRain As Drawing.Image
        Get
            Return MDShowerRain
        End Get
        Set(ByVal value As Drawing.Image)
            MDShowerRain = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Day Snow")>
    Public Property DaySnow As Drawing.Image
        Get
            Return MDSnow
        End Get
        Set(ByVal value As Drawing.Image)
            MDSnow = value
        End Set
    End Property


    <Category("Pictures"), Browsable(True), Description("Day Thunderstorm")>
    Public Property DayThunderstorm As Drawing.Image
        Get
            Return MDThunderstorm
        End Get
        Set(ByVal value As Drawing.Image)
            MDThunderstorm = value
        End Set
    End Property

    <Category("Pictures"), Browsable(True), Description("Error Meteo")>
    Public Property ErrorMeteo As Drawing.Image
        Get
            Return MErrorMeteo
        End Get
        Set(ByVal value As Drawing.Image)
            MErrorMeteo = value
        End Set
    End Property

    'Weather Now
    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowDate As Date
        Get
            ' The Now values come from the first forecast entry copied by DoWork. After a failed
            ' fetch or with no key, they reset to the current time, empty text and zero wind.
            Return NwDay
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowHumidity As String
        Get
            Return NwHumidity
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowPressure As String
        Get
            Return NwPressure
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowTemperature As String
        Get
            Return NwTemp
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowTown As String
        Get
            Return NwTown
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowWindCompass As String
        Get
            Return NwWinDeg
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("Read Only")>
    Public ReadOnly Property NowWindSpeed As String
        Get
            Return NwWindSpeed
        End Get
    End Property

    <Category("Weather Now"), Browsable(True), Description("All Data Weather Read Only")>
    Public ReadOnly Property MeteoData As ClassMeteo.Meteo
        Get
            ' The whole forecast object behind the tiles. AffPicture treats Nothing, or a missing
            ' list, as no forecast yet and shows no tiles.
            Return PMeteo
        End Get
    End Property

    'Traduction

    <Category("Translation"), Browsable(True), Description("Langage Return")>
    Public Property Langage As String
        Get
            Return MLangage
        End Get
        Set(ByVal value As String)
            ' Passed to GetMeteo on every fetch, so a change takes effect from the next fetch.
            MLangage = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Humidity")>
    Public Property Humidity As String
        Get
            Return MLHumidity
        End Get
        Set(ByVal value As String)
            ' The translation strings are caption prefixes in NextText_Tick, joined to the value
            ' with a space; for example, Humidity with a value of 65 gives "Humidity 65%".
            MLHumidity = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Pressure")>
    Public Property Pressure As String
        Get
            Return MLPressure
        End Get
        Set(ByVal value As String)
            MLPressure = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Temperature")>
    Public Property Temperature As String
        Get
            Return MLTemperature
        End Get
        Set(ByVal value As String)
            MLTemperature = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Max Temperature")>
    Public Property MaxTemperature As String
        Get
            Return MLTemperatureMax
        End Get
        Set(ByVal value As String)
            MLTemperatureMax = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Min Temperature")>
    Public Property MinTemperature As String
        Get
            Return MLTemperatureMin
        End Get
        Set(ByVal value As String)
            MLTemperatureMin = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Wind Speed")>
    Public Property WindSpeed As String
        Get
            Return MLWindSpeed
        End Get
        Set(ByVal value As String)
            MLWindSpeed = value
        End Set
    End Property

    <Category("Translation"), Browsable(True), Description("Translation of Wind Direction")>
    Public Property WindDirection As String
        Get
            Return MLWindDirection
        End Get
        Set(ByVal value As String)
            MLWindDirection = value
        End Set
    End Property


    ''' <summary>
    ''' Result of the last GetMeteo call, written on the worker thread. False makes AffPicture draw
    ''' error images; because it starts False, any AffPicture call made before meteo is enabled
    ''' (from a setter or Refresh) shows the error image.
    ''' </summary>
    Private CheckMeteo As Boolean
    Private Const Delta_Vent As Integer = 5
    Private MLHumidity As String = "Humidity"
    Private MLPressure As String = "Pressure"
    Private MLTemperature As String = "Temperature"
    Private MLTemperatureMax As String = "Max Temperature"
    Private MLTemperatureMin As String = "Min Temperature"
    Private MLWindDirection As String = "Wind Direction"
    Private MLWindSpeed As String = "Wind Speed"

    ''' <summary>
    ''' Overwritten when EnableMeteo is set and after every completed fetch, so its initial value
    ''' matters only until then.
    ''' </summary>
    Private DateCheck As Date = Now().AddMinutes(-MTimeInterval)
    Private MCityAutoLocalisation As Boolean = True
    Private MCityLat As String = String.Empty
    Private MCityLon As String = String.Empty
    Private MEnableMeteo As Boolean = False
    Private MEnableViewDetail As Boolean = True

    'Meteo
    Private MDate As Boolean = True
    Private MHumidity As Boolean = False
    Private MKey As String = String.Empty
    ''' <summary>
    ''' Default language string handed to GetMeteo.
    ''' </summary>
    Private MLangage As String = "En"
    Private MPosDetail As TypePosDetail = TypePosDetail.Center
    Private MPressure As Boolean = False
    Private MShowPic As TypeImage = TypeImage.Center
    Private MTemperature As Boolean = True
    Private MTemperatureMinMax As Boolean = False
    ''' <summary>
    ''' Default fetch interval of two hours.
    ''' </summary>
    Private MTimeInterval As Integer = 120
    Private MUnits As TypeUnits = TypeUnits.Metric
    Private MView As TypeView = TypeView.OneDay
    ''' <summary>
    ''' Default of three seconds per caption in the OneDay view.
    ''' </summary>
    Private MViewDelais As Integer = 3
    Private MWind As Boolean = False
    Private MWindCompass As Boolean = False

    'Position Texte
    Private PosTexte As Integer = 0
    ''' <summary>
    ''' Replaced when meteo is enabled and disposed by Watcher_StatusChanged after its first usable
    ''' fix.
    ''' </summary>
    Private Watcher As GeoCoordinateWatcher = New GeoCoordinateWatcher()
    ''' <summary>
    ''' Set True when reading the position in Watcher_StatusChanged throws; while True,
    ''' Timer_Meteo_Tick starts no fetches.
    ''' </summary>
    Private TestGPS As Boolean = False

    'View Multiples
    Private MDetailFive As Boolean = False ' Detail
    Private MNbDaysView As MultiViews = MultiViews.Day5

    ''' <summary>
    ''' Detail window. Meteo_Click builds a new form for each opening and disposes it on the next
    ''' click.
    ''' </summary>
    Private MyForm As New FrmDayInfo() With {.BackColor = Me.BackColor, .ForeColor = Me.ForeColor}
    Private MErrorMeteo As Drawing.Image = Nothing

    Private MDBrokenClouds As Drawing.Image = Nothing
    Private MDClearSky As Drawing.Image = Nothing
    Private MDFewClouds As Drawing.Image = Nothing
    Private MDMist As Drawing.Image = Nothing
    Private MDRain As Drawing.Image = Nothing
    Private MDScatteredClouds As Drawing.Image = Nothing
    Private MDShowerRain As Drawing.Image = Nothing
    Private MDSnow As Drawing.Image = Nothing
    Private MDThunderstorm As Drawing.Image = Nothing

    Private MNBrokenClouds As Drawing.Image = Nothing
    Private MNClearSky As Drawing.Image = Nothing
    Private MNFewClouds As Drawing.Image = Nothing
    Private MNMist As Drawing.Image = Nothing
    Private MNRain As Drawing.Image = Nothing
    Private MNScatteredClouds As Drawing.Image = Nothing
    Private MNShowerRain As Drawing.Image = Nothing
    Private MNSnow As Drawing.Image = Nothing
    Private MNThunderstorm As Drawing.Image = Nothing

    Private MDeltaLeft As Integer = 0
    Private MDeltaTop As Integer = 0

    Private Pos_Vent01 As Integer = 1
    Private Add_Vent01 As Integer = 1
    Private Sauve_Vent01 As Double

    Private Pos_Vent02 As Integer = 1
    Private Add_Vent02 As Integer = 1
    Private Sauve_Vent02 As Double

    Private Pos_Vent03 As Integer = 1
    Private Add_Vent03 As Integer = 1
    Private Sauve_Vent03 As Double

    Private Pos_Vent04 As Integer = 1
    Private Add_Vent04 As Integer = 1
    Private Sauve_Vent04 As Double

    Private Pos_Vent05 As Integer = 1
    Private Add_Vent05 As Integer = 1
    Private Sauve_Vent05 As Double

    Private MRoundValue As Double = 15
    Private MRoundPos As Integer = 0

    Public Enum TypePosDetail
        Left
        Center
        Right
    End Enum

    Public Enum TypeUnits
        Metric
        Imperial
    End Enum

    Public Enum TypeView
        OneDayIcon
        OneDay
        SeveralDays
    End Enum

    Public Enum TypeImage
        Center
        Zoom
    End Enum

    ''' <summary>
    ''' The numeric values are used directly as the tile count, the loop bound and the width divisor
    ''' in AffPicture.
    ''' </summary>
    Public Enum MultiViews
        Today = 1
        Day2 = 2
        Day3 = 3
        Day4 = 4
        Day5 = 5
    End Enum

    ''' <summary>
    ''' RoundPos holds one of these values, which is forwarded unchanged to the detail form.
    ''' </summary>
    Public Enum TypeViewRound
        None = 0
        All = 1
        Up = 2
        Down = 3
    End Enum

    ''' <summary>
    ''' While meteo is on, layout is re-applied and AffPicture is called on every paint, so in
    ''' SeveralDays the day tiles are rebuilt each time the control paints.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        'Call the OnPaint method of the base class.
        MyBase.OnPaint(e)
        ' While meteo is off, the views stay as Timer_Meteo and the EnableMeteo setter left them.
        If Not MEnableMeteo Then Return
        Select Case MView
            Case TypeView.OneDayIcon
                PictureBox_DayIco.Dock = DockStyle.Fill
                PictureBox_DayIco.Visible = True
                TableLayoutPanel_OneDay.Visible = False
                Panel_MultiDays.Visible = False
            Case TypeView.OneDay
                PictureBox_DayIco.Visible = False
                TableLayoutPanel_OneDay.Dock = DockStyle.Fill
                TableLayoutPanel_OneDay.Visible = True
                Panel_MultiDays.Visible = False
            Case TypeView.SeveralDays
                PictureBox_DayIco.Visible = False
                TableLayoutPanel_OneDay.Visible = False
                Panel_MultiDays.Visible = True
                Panel_MultiDays.Dock = DockStyle.Fill
        End Select
        AffPicture()
    End Sub

    Public Overrides Sub Refresh()
        ' MyBase.Refresh repaints synchronously, so with meteo on, OnPaint has already applied
        ' this layout and called AffPicture. The repeat here also covers meteo off, where OnPaint
        ' returns early.
        MyBase.Refresh()
        Select Case MView
            Case TypeView.OneDayIcon
                PictureBox_DayIco.Dock = DockStyle.Fill
                PictureBox_DayIco.Visible = True
                TableLayoutPanel_OneDay.Visible = False
                Panel_MultiDays.Visible = False
            Case TypeView.OneDay
                PictureBox_DayIco.Visible = False
                TableLayoutPanel_OneDay.Dock = DockStyle.Fill
                TableLayoutPanel_OneDay.Visible = True
                Panel_MultiDays.Visible = False
            Case TypeView.SeveralDays
                PictureBox_DayIco.Visible = False
                TableLayoutPanel_OneDay.Visible = False
                Panel_MultiDays.Visible = True
                Panel_MultiDays.Dock = DockStyle.Fill
        End Select
        AffPicture()
    End Sub

    Public Overrides Property Font As Font
        Get
            Return MyBase.Font
        End Get
        Set(value As Font)
            MyBase.Font = value
            ' Label_OneDay follows the control's font; NextText_Tick also passes Font.Size with
            ' each caption.
            Label_OneDay.Font = value
        End Set
    End Property

    Public Overrides Property ForeColor As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(value As Color)
            ' Day tiles and the detail form read ForeColor and BackColor when they are created, so
            ' a change reaches them on the next AffPicture rebuild or window opening.
            MyBase.ForeColor = value
            Label_OneDay.ForeColor = value
        End Set
    End Property

    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
            Label_OneDay.BackColor = value
            ' Both picture boxes take the background so icons with transparent areas blend into
            ' the control.
            PictureBox_DayIco.BackColor = value
            PictureBox_MeteoOne.BackColor = value
        End Set
    End Property

    Private Sub AffPicture()
        ' CheckMeteo alone chooses between data and error images, whichever view is active.
        If CheckMeteo = True Then
            Select Case MView
                Case TypeView.OneDay
                    ' NwIcone comes from the first forecast entry; GetIcone returns Nothing for an
                    ' empty or unrecognised code, which leaves the box blank.
                    PictureBox_MeteoOne.Image = GetIcone(NwIcone)
                    ' The error branch below stops the captions; data restarts them while meteo is on.
                    NextText.Enabled = MEnableMeteo
                Case TypeView.OneDayIcon
                    PictureBox_DayIco.Image = GetIcone(NwIcone)
                Case TypeView.SeveralDays
                    ' Old tiles are removed before new ones are added, so repeated calls never
                    ' stack tiles; Panel_MultiDays_ControlRemoved disposes them.
                    Panel_MultiDays.Controls.Clear()
                    ' Before the first fetch there is no forecast to show.
                    If PMeteo Is Nothing OrElse PMeteo.list Is Nothing Then Exit Select
                    'Page 5Days
                    Dim TempWidth As Double = Panel_MultiDays.Width / MNbDaysView
                    ' Tile i shows the date FirstDay plus i days.
                    Dim FirstDay As Date = FirstForecastDay()
                    For i = 0 To MNbDaysView - 1
                        Dim Pos As Integer = -1
                        Dim Nb As Integer = 0
                        ' Pos becomes the first list index whose date is FirstDay plus i days, and
                        ' Nb counts all entries with that date.
                        For index = 0 To PMeteo.list.Length - 1
                            ' Year, month and day are compared separately, so every entry of one
                            ' calendar day matches whatever its time of day.
                            If CDate(PMeteo.list(index).dt_txt).Year = FirstDay.AddDays(i).Year Then
                                If CDate(PMeteo.list(index).dt_txt).Month = FirstDay.AddDays(i).Month Then
                                    If CDate(PMeteo.list(index).dt_txt).Day = FirstDay.AddDays(i).Day Then
                                        If Pos = -1 Then Pos = index
                                        Nb += 1
                                    End If
                                End If
                            End If
                        Next
                        ' Picks the third entry of the day when it has more than two, otherwise
                        ' its last one. Counted from FirstDay, the five-day forecast has entries
                        ' for each of the MNbDaysView days.
                        If Nb > 2 Then
                            ' With eight three-hourly entries starting at index 4, Nb is 8 and Pos
                            ' moves from 4 to 6; with Nb 2 it moves to 5, and with Nb 1 it stays
                            ' at 4.
                            Pos += 2
                        Else
                            Pos = Pos + (Nb - 1)
                        End If

                        Dim c As New Days.ControlDays
                        With c
                            .Top = 0
                            ' Slots start at 0, 100, 200 and so on for 100-pixel slots; the width
                            ' minus 5 leaves a five-pixel gap between tiles, and the Double is
                            ' converted to Integer.
                            .Left = i * TempWidth
                            .Width = TempWidth - 5
                            .Height = Panel_MultiDays.Height - 2
                            .Visible = True
                            ' Every tile shares the compass image currently shown in
                            ' PictureBox_Vent.
                            .Bousole = PictureBox_Vent.Image
                            ' "dddd d" gives the full weekday name and the day of the month in the
                            ' current culture.
                            .MeteoDate = Format(CDate(PMeteo.list(Pos).dt_txt), "dddd d")
                            ' "###0.0" keeps one decimal, so 12.34 shows as "12.3°" and 3 as
                            ' "3.0°".
                            .MeteoTemp = Format(PMeteo.list(Pos).main.temp, "###0.0") + "°"
                            .MeteoDetail = MDetailFive
                            ' In metric units the factor 3.6 turns metres per second into
                            ' kilometres per hour, e.g. 5 becomes 18; imperial speeds are already
                            ' in miles per hour.
                            .MeteoWinSpeed = PMeteo.list(Pos).wind.speed * If(MUnits = TypeUnits.Metric, 3.6, 1)
                            ' The raw direction in degrees, passed for the tile's compass.
                            .MeteoWindeg = PMeteo.list(Pos).wind.deg
                            .MeteoIcone = GetIcone(PMeteo.list(Pos).weather(0).icon)
                            .ForeColor = ForeColor
                            .BackColor = BackColor
                            Select Case MShowPic
                                Case TypeImage.Center
                                    .ShowPic = PictureBoxSizeMode.CenterImage
                                Case TypeImage.Zoom
                                    .ShowPic = PictureBoxSizeMode.Zoom
                            End Select
                            ' Tile clicks run the same handler as the control itself, so they also
                            ' toggle the detail window.
                            AddHandler .Click, AddressOf Meteo_Click
                        End With
                        Panel_MultiDays.Controls.Add(c)
                    Next
            End Select
        Else
            ' MError holds embedded image bytes drawn in both single-day views when the last fetch
            ' failed or none has succeeded; the tiles are removed, and
            ' Panel_MultiDays_ControlRemoved disposes them.
            PictureBox_MeteoOne.Image = MeteoControlByteArrayToImage(MError)
            NextText.Enabled = False
            PictureBox_DayIco.Image = MeteoControlByteArrayToImage(MError)
            Panel_MultiDays.Controls.Clear()
        End If
        ' Processes pending window messages before returning, so the new images and tiles are
        ' drawn immediately.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A tile taken off the panel is disposed, so it keeps neither its handles nor its compass timer.
    ''' </summary>
    Private Sub Panel_MultiDays_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Panel_MultiDays.ControlRemoved
        e.Control.Dispose()
    End Sub

    Private Sub MultiMeteo_Click(sender As Object, e As EventArgs)
        If MEnableViewDetail Then
            Meteo_Click(sender, e)
        End If
    End Sub

    Private Sub Background_Meteo_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Background_Meteo.DoWork
        If MKey IsNot String.Empty Then
            If MCityAutoLocalisation = True Then
                ' GetLocationProperty blocks this worker thread for up to a second and returns
                ' "lat;lon" with dot separators, or an empty string.
                Dim Lat_Lon As String() = Split(GetLocationProperty(), ";")
                If Lat_Lon(0) IsNot String.Empty Then
                    MCityLat = Lat_Lon(0)
                    MCityLon = Lat_Lon(1)
                Else
                    ' Writing the field bypasses the EnableMeteo setter, so Timer_Meteo keeps
                    ' ticking and its Else branch hides the views and clears the tiles.
                    MEnableMeteo = False
                End If

            End If
            Dim Met As Boolean = True
            ' Met tells GetMeteo which unit system to request; any value other than Imperial
            ' counts as metric.
            If MUnits = TypeUnits.Imperial Then Met = False
            ' Written here on the worker thread and read by AffPicture after RunWorkerCompleted;
            ' on True the code reads PMeteo straight afterwards.
            CheckMeteo = GetMeteo(MKey, MCityLat, MCityLon, MLangage, Met)
            If CheckMeteo = False Then
                ' On failure the Now values reset to the current time, empty text and zero wind;
                ' NwTempMin and NwTempMax keep their earlier values.
                NwDay = Now()
                NwTown = String.Empty
                NwDescription = String.Empty
                NwHumidity = String.Empty
                NwIcone = String.Empty
                NwPressure = String.Empty
                NwTemp = String.Empty
                NwWinDeg = 0
                NwWindSpeed = 0
                Console.WriteLine("Error : Meteo Control : Warning Meteo !!")
                Exit Sub
            End If
            ' Only the first list entry feeds the single-day views and the Now properties; the
            ' dt_txt text is converted to a Date on assignment.
            NwDay = PMeteo.list(0).dt_txt
            NwTown = PMeteo.city.name
            NwDescription = PMeteo.list(0).weather(0).description
            NwHumidity = PMeteo.list(0).main.humidity
            NwIcone = PMeteo.list(0).weather(0).icon
            NwPressure = PMeteo.list(0).main.pressure
            NwTemp = PMeteo.list(0).main.temp
            NwTempMin = PMeteo.list(0).main.temp_min
            NwTempMax = PMeteo.list(0).main.temp_max
            NwWinDeg = PMeteo.list(0).wind.deg
            NwWindSpeed = PMeteo.list(0).wind.speed

        Else
            ' Without a key no fetch happens and CheckMeteo keeps its previous value; clearing
            ' MEnableMeteo lets Timer_Meteo_Tick hide the views.
            NwDay = Now()
            NwTown = String.Empty
            NwDescription = String.Empty
            NwHumidity = String.Empty
            NwIcone = String.Empty
            NwPressure = String.Empty
            NwTemp = String.Empty
            NwWinDeg = 0
            NwWindSpeed = 0
            MEnableMeteo = False
        End If

    End Sub

    Private Sub Background_Meteo_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Background_Meteo.RunWorkerCompleted
        ' Runs on the UI thread whether the fetch succeeded or not, so a failure is retried only
        ' after a full interval. For example, with 120 minutes, completing at 10:00 means the next
        ' fetch starts on the first tick after 12:00.
        DateCheck = Now()
        AffPicture()
    End Sub

    Private Sub NextText_Tick(sender As Object, e As EventArgs) Handles NextText.Tick
        ' Each tick shows exactly one caption. Disabled items jump PosTexte forward and retry the
        ' Select; cases 0 and 1 always display, so the loop always ends. With the defaults
        ' (temperature and date on, everything else off) the cycle is town, description,
        ' temperature, date, then town again.
        Do
            Select Case PosTexte
                Case 0
                    TextSizeLabel(Label_OneDay, Font.Size, NwTown, 3)
                Case 1
                    TextSizeLabel(Label_OneDay, Font.Size, NwDescription, 3)
                Case 2
                    If MTemperature Then
                        TextSizeLabel(Label_OneDay, Font.Size, MLTemperature + " " + NwTemp + "°", 3)
                    Else
                        ' Skipping a caption re-enters the Select at the next position within the
                        ' same tick, so no tick is left blank.
                        PosTexte += 1
                        Continue Do
                    End If
                Case 3
                    If MTemperatureMinMax Then
                        TextSizeLabel(Label_OneDay, Font.Size, MLTemperatureMin + " " + NwTempMin + "°", 3)
                    Else
                        ' Jumps by two because the minimum and maximum captions share one flag,
                        ' landing on humidity.
                        PosTexte += 2
                        Continue Do
                    End If
                Case 4
                    If MTemperatureMinMax Then
                        TextSizeLabel(Label_OneDay, Font.Size, MLTemperatureMax + " " + NwTempMax + "°", 3)
                    Else
                        PosTexte += 1
                        Continue Do
                    End If
                Case 5
                    If MHumidity Then
                        TextSizeLabel(Label_OneDay, Font.Size, MLHumidity + " " + NwHumidity + "%", 3)
                    Else
                        PosTexte += 1
                        Continue Do
                    End If
                Case 6
                    If MPressure Then
                        TextSizeLabel(Label_OneDay, Font.Size, MLPressure + " " + NwPressure, 3)
                    Else
                        PosTexte += 1
                        Continue Do
                    End If
                Case 7
                    If MWind Then
                        ' Wind speed is shown as stored from the first forecast entry, with no
                        ' unit suffix.
                        TextSizeLabel(Label_OneDay, Font.Size, MLWindSpeed + " " + CStr(NwWindSpeed), 3)
                    Else
                        PosTexte += 1
                        Continue Do
                    End If
                Case 8
                    If MWindCompass Then
                        TextSizeLabel(Label_OneDay, Font.Size, MLWindDirection + " " + CStr(NwWinDeg) + "°", 3)
                    Else
                        PosTexte += 1
                        Continue Do
                    End If
                Case 9
                    If MDate Then
                        TextSizeLabel(Label_OneDay, Font.Size, Now().ToShortDateString, 3)
                    Else
                        ' Wraps back to the town caption, which always shows, so a disabled date
                        ' never leaves the cycle stuck.
                        PosTexte = 0
                        Continue Do
                    End If
            End Select
            Exit Do
        Loop
        ' Advances once per tick; after the date caption, 10 wraps to 0.
        PosTexte += 1
        If PosTexte > 9 Then PosTexte = 0
    End Sub

    Private Sub Meteo_Click(sender As Object, e As EventArgs) Handles Me.Click, PictureBox_DayIco.Click, PictureBox_MeteoOne.Click, TableLayoutPanel_OneDay.Click, Label_OneDay.Click, Panel_MultiDays.Click
        ' Acts as a toggle: the window opens only when none is showing (InfoView False) and the
        ' other conditions hold. Any other click, including the next one while the window is open,
        ' takes the Else branch and closes it.
        If MEnableViewDetail = True AndAlso MEnableMeteo = True AndAlso NwIcone IsNot String.Empty AndAlso InfoView = False Then
            ' A new form is built on every opening because the previous one was disposed when it
            ' closed.
            MyForm = New FrmDayInfo()
            MyForm.Label_Date.ForeColor = ForeColor
            MyForm.Label_Description.ForeColor = ForeColor
            MyForm.Label_Humid.ForeColor = ForeColor
            MyForm.Label_Press.ForeColor = ForeColor
            MyForm.Label_Temp.ForeColor = ForeColor
            MyForm.Label_Cloud.ForeColor = ForeColor
            MyForm.Label_Town.ForeColor = ForeColor
            MyForm.Label_Wind.ForeColor = ForeColor
            MyForm.Label_WinDeg.ForeColor = ForeColor
            MyForm.Button_Moins.ForeColor = ForeColor
            MyForm.Button_Plus.ForeColor = ForeColor
            MyForm.BackColor = BackColor
            MyForm.Label_Date.BackColor = BackColor
            MyForm.Label_Description.BackColor = BackColor
            MyForm.Label_Humid.BackColor = BackColor
            MyForm.Label_Press.BackColor = BackColor
            MyForm.Label_Temp.BackColor = BackColor
            MyForm.Label_Cloud.BackColor = BackColor
            MyForm.Label_Town.BackColor = BackColor
            MyForm.Label_Wind.BackColor = BackColor
            MyForm.Label_WinDeg.BackColor = BackColor
            MyForm.Button_Moins.BackColor = BackColor
            MyForm.Button_Plus.BackColor = BackColor

            ' Passes the unit system so the detail form can label or convert its values.
            If MUnits = TypeUnits.Metric Then
                MyForm.Metric = True
            Else
                MyForm.Metric = False
            End If

            MyForm.DBrokenClouds = MDBrokenClouds
            MyForm.DClearSky = MDClearSky
            MyForm.DFewClouds = MDFewClouds
            MyForm.DMist = MDMist
            MyForm.DRain = MDRain
            MyForm.DScatteredClouds = MDScatteredClouds
            MyForm.DShowerRain = MDShowerRain
            MyForm.DSnow = MDSnow
            MyForm.DThunderstorm = MDThunderstorm

            MyForm.NBrokenClouds = MNBrokenClouds
            MyForm.NClearSky = MNClearSky
            MyForm.NFewClouds = MNFewClouds
            MyForm.NMist = MNMist
            MyForm.NRain = MNRain
            MyForm.NScatteredClouds = MNScatteredClouds
            MyForm.NShowerRain = MNShowerRain
            MyForm.NSnow = MNSnow
            MyForm.NThunderstorm = MNThunderstorm

            ' The border settings are copied on each opening, so changes to them apply from the
            ' next opening.
            MyForm.RoundValue = MRoundValue
            MyForm.RoundPos = MRoundPos

            ' The detail window shows whichever icon the active single-day view is displaying; in
            ' SeveralDays it takes PictureBox_MeteoOne's last image.
            If MView = TypeView.OneDayIcon Then
                MyForm.PictureBox_Weather.Image = PictureBox_DayIco.Image
            Else
                MyForm.PictureBox_Weather.Image = PictureBox_MeteoOne.Image
            End If

            Select Case MPosDetail
                Case TypePosDetail.Left
                    ' The window sits 5 pixels below the control. For example, with control Top
                    ' 50, Height 80 and DeltaTop 0, Top is 135; with Left 300, Width 200 and a
                    ' form width of 250, Left is 250, so the right edges meet at 500.
                    MyForm.Top = MDeltaTop + Top + Height + 5
                    MyForm.Left = MDeltaLeft + Left + Width - MyForm.Width
                Case TypePosDetail.Right
                    MyForm.Top = MDeltaTop + Top + Height + 5
                    ' Here the window's left edge lines up with the control's left edge plus
                    ' DeltaLeft.
                    MyForm.Left = MDeltaLeft + Left
                Case TypePosDetail.Center
                    MyForm.Top = MDeltaTop + Top + Height + 5
                    ' Adds half the control width and subtracts half of the form's current Left
                    ' plus Width; the division results are converted back to Integer.
                    MyForm.Left = MDeltaLeft + Left + (Width / 2) - ((MyForm.Left + MyForm.Width) / 2)
            End Select

            ' Marks the window as open so the next click closes it instead of opening another.
            InfoView = True
            MyForm.Show()
        Else
            InfoView = False
            ' Disposing also closes the window when it is showing; the form field is rebuilt on
            ' the next opening.
            MyForm.Dispose()
        End If
    End Sub

    Private Sub Timer_Meteo_Tick(sender As Object, e As EventArgs) Handles Timer_Meteo.Tick
        If MEnableMeteo Then
            ' With TimeInterval 120 and DateCheck at 10:00, this test first passes on a tick after
            ' 12:00.
            If DateCheck.AddMinutes(MTimeInterval) < Now() Then
                ' A failed position read blocks timer fetches; auto location then has no other way
                ' to start one from here.
                If TestGPS = False Then
                    ' IsBusy guards against starting a second run while Watcher_StatusChanged's
                    ' fetch is still working.
                    If Not Background_Meteo.IsBusy Then
                        Background_Meteo.RunWorkerAsync()
                    End If
                End If
            End If
        Else

            ' Reached only when DoWork cleared MEnableMeteo directly, because the setter stops the
            ' timer itself; this branch hides every view and stops the captions.
            Panel_MultiDays.Controls.Clear()
            Panel_MultiDays.Visible = False
            NextText.Enabled = False
            TableLayoutPanel_OneDay.Visible = False
            PictureBox_DayIco.Visible = False
            If Background_Meteo.IsBusy Then
                Background_Meteo.CancelAsync()
            End If
        End If
    End Sub

    Private Sub Watcher_StatusChanged(sender As Object, e As GeoPositionStatusChangedEventArgs)
        Try
            ' Earlier statuses such as initialising or no data are ignored; only Ready carries a
            ' usable position.
            If e.Status = GeoPositionStatus.Ready Then
                ' Cultures with a comma decimal separator would give "48,5", so commas become dots
                ' to match GetLocationProperty's format.
                MCityLat = Watcher.Position.Location.Latitude.ToString.Replace(",", ".")
                MCityLon = Watcher.Position.Location.Longitude.ToString.Replace(",", ".")
                If Not Background_Meteo.IsBusy Then
                    Background_Meteo.RunWorkerAsync()
                End If
                ' The watcher is used for one fix only; later fetches get coordinates through
                ' GetLocationProperty in DoWork.
                Watcher.Dispose()
                TestGPS = False
            End If
        Catch ex As Exception
            ' Any failure while reading or starting the fetch sets this flag, which stops
            ' Timer_Meteo_Tick from fetching.
            TestGPS = True
        End Try
    End Sub

    Private Function GetIcone(ByVal Texte As String) As Drawing.Image
        ' Callers pass NwIcone or a forecast icon code; with the default String.Empty the function
        ' returns Nothing.
        If Texte IsNot String.Empty Then
            Texte = Texte.Trim
            Dim I As Drawing.Image
            ' The first two characters pick the weather condition and the remainder picks day or
            ' night; for example, "10n" goes to case "10", its suffix "n" is not "d", and the
            ' result is MNRain, or the embedded default when that is Nothing.
            Select Case Texte.Substring(0, 2)
                Case "01"
                    ' Only the exact suffix "d" selects the day image; every other suffix falls to
                    ' the night branch.
                    If Texte.Substring(2) = "d" Then
                        If MDClearSky Is Nothing Then
                            ' Embedded image bytes are decoded on every call, so each tile and
                            ' redraw gets its own Image instance.
                            I = MeteoControlByteArrayToImage(MMdClearSky)
                        Else
                            I = MDClearSky
                        End If
                    Else
                        If MNClearSky Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnClearSky)
                        Else
                            I = MNClearSky
                        End If
                    End If
                Case "02"
                    If Texte.Substring(2) = "d" Then
                        If MDFewClouds Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdFewClouds)
                        Else
                            I = MDFewClouds
                        End If
                    Else
                        If MNFewClouds Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnFewClouds)
                        Else
                            I = MNFewClouds
                        End If
                    End If
                Case "03"
                    If Texte.Substring(2) = "d" Then

                        If MDScatteredClouds Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdScatteredClouds)
                        Else
                            I = MDScatteredClouds
                        End If
                    Else

                        If MNScatteredClouds Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnScatteredClouds)
                        Else
                            I = MNScatteredClouds
                        End If
                    End If
                Case "04"
                    If Texte.Substring(2) = "d" Then

                        If MDBrokenClouds Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdBrokenClouds)
                        Else
                            I = MDBrokenClouds
                        End If
                    Else

                        If MNBrokenClouds Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnBrokenClouds)
                        Else
                            I = MNBrokenClouds
                        End If
                    End If
                Case "09"
                    If Texte.Substring(2) = "d" Then
                        If MDShowerRain Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdShowerRain)
                        Else
                            I = MDShowerRain
                        End If
                    Else
                        If MNShowerRain Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnShowerRain)
                        Else
                            I = MNShowerRain
                        End If
                    End If
                Case "10"
                    If Texte.Substring(2) = "d" Then
                        If MDRain Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdRain)
                        Else
                            I = MDRain
                        End If
                    Else
                        If MNRain Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnRain)
                        Else
                            I = MNRain
                        End If
                    End If
                Case "11"
                    If Texte.Substring(2) = "d" Then
                        If MDThunderstorm Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdThunderstorm)
                        Else
                            I = MDThunderstorm
                        End If
                    Else
                        If MNThunderstorm Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnThunderstorm)
                        Else
                            I = MNThunderstorm
                        End If
                    End If
                Case "13"
                    If Texte.Substring(2) = "d" Then
                        If MDSnow Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdSnow)
                        Else
                            I = MDSnow
                        End If
                    Else
                        If MNSnow Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnSnow)
                        Else
                            I = MNSnow
                        End If
                    End If
                Case "50"
                    If Texte.Substring(2) = "d" Then
                        If MDMist Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMdMist)
                        Else
                            I = MDMist
                        End If
                    Else
                        If MNMist Is Nothing Then
                            I = MeteoControlByteArrayToImage(MMnMist)
                        Else
                            I = MNMist
                        End If
                    End If
                ' Unknown condition codes yield Nothing, which leaves the target picture empty.
                Case Else
                    I = Nothing
            End Select
            Return I
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Blocks the calling thread for up to one second while the position is found; False suppresses
    ''' the permission prompt. The numbers take a dot decimal separator whatever the current culture,
    ''' as in Watcher_StatusChanged.
    ''' </summary>
    Public Function GetLocationProperty() As String
        Dim Watcher As New GeoCoordinateWatcher(GeoPositionAccuracy.High)
        ' Waits at most 1000 ms for a fix; if none arrives, Position.Location is unknown and the
        ' function returns an empty string.
        Watcher.TryStart(False, TimeSpan.FromMilliseconds(1000))
        Dim Coordinate As GeoCoordinate = Watcher.Position.Location
        Watcher.Dispose()
        ' A known fix is returned as "12.5;-3.25" style text, which DoWork splits on the semicolon
        ' into latitude and longitude.
        If Not Coordinate.IsUnknown Then
            Return Coordinate.Latitude.ToString(Globalization.CultureInfo.InvariantCulture) + ";" + Coordinate.Longitude.ToString(Globalization.CultureInfo.InvariantCulture)
        Else
            Return String.Empty
        End If
    End Function
End Class
