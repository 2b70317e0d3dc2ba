' Shows one forecast reading from the shared PMeteo list in a popup, with a five-day strip of
' icons and a wind image that swings around the wind direction. Load shapes the window and calls
' AffMeteo(0). The plus and minus buttons move Tpos and call AffMeteo again, which refills every
' label, restarts the Vent timer with an interval derived from wind speed, and rebuilds the
' five-day strip. Each Vent tick draws a turned copy of PictureBox_Vent's image into
' PictureBox_Vent1, using Sauve_Vent and the swing fields. Icons come from GetIcone, which prefers
' images set through the properties, and a click on any part of the form clears InfoView and
' closes it.
Imports System.Drawing.Drawing2D
Imports System.Globalization

Public Class FrmDayInfo
#Region "Variables Vent"
    ''' <summary>
    ''' Bound on the swing offset: Pos_Vent only turns back once it passes this value, so with 5 the
    ''' offset actually reaches +6 and -6.
    ''' </summary>
    Private Const Delta_Vent As Integer = 5
    ''' <summary>
    ''' Offset added to Sauve_Vent on every tick. AffMeteo does not reset it, so the swing carries
    ''' on from where it was when another reading is shown.
    ''' </summary>
    Private Pos_Vent As Integer = 1
    ''' <summary>
    ''' Step added to Pos_Vent on each tick, always +1 or -1; Vent1_Tick flips it at the bounds.
    ''' </summary>
    Private Add_Vent As Integer = 1
    ''' <summary>
    ''' Wind direction (wind.deg) of the reading on display, used as the centre angle of the swing.
    ''' </summary>
    Private Sauve_Vent As Double
#End Region

#Region "Variables Autres"

    ''' <summary>
    '''     La position actuelle de la météo (index de tableau)
    ''' </summary>
    Private Tpos As Integer

    ''' <summary>
    '''     Le type d'affichage métrique ou imperial
    ''' </summary>
    Private MMetric As Boolean

#End Region

#Region "Proprietes"

    ''' <summary>
    '''     Type d'affichage Métrique(True) ou Imperial(False)
    ''' </summary>
    ''' <value>Métrique(True) ou Imperial(False)</value>
    Public WriteOnly Property Metric() As Boolean
        Set(value As Boolean)
            ' Read on every AffMeteo call, so it must be set before the form loads for the first
            ' reading to use it; a later change shows on the next navigation.
            MMetric = value
        End Set
    End Property

#End Region

    ' Enregistrement des images des icones météo pour eviter de les aller chercher à chaque rafraichissement
    Private MDClearSky As Image
    ''' <summary>
    ''' An image field left as Nothing makes GetIcone decode the matching built-in byte data on each
    ''' call instead of reusing a stored image.
    ''' </summary>
    Private MNClearSky As Image
    Private MDFewClouds As Image
    Private MNFewClouds As Image
    Private MDScatteredClouds As Image
    Private MNScatteredClouds As Image
    Private MDBrokenClouds As Image
    Private MNBrokenClouds As Image
    Private MDShowerRain As Image
    Private MNShowerRain As Image
    Private MDRain As Image
    Private MNRain As Image
    Private MDThunderstorm As Image
    Private MNThunderstorm As Image
    Private MDSnow As Image
    Private MNSnow As Image
    Private MDMist As Image
    Private MNMist As Image

#Region "Propriétés"
    ' Enregistrement des images des icones météo en Jour et Nuit
    Public WriteOnly Property DClearSky() As Image
        Set(value As Image)
            ' The setters only store the image; it appears the next time AffMeteo runs, not on
            ' what is already displayed.
            MDClearSky = value
        End Set
    End Property

    Public WriteOnly Property NClearSky() As Image
        Set(value As Image)
            MNClearSky = value
        End Set
    End Property

    Public WriteOnly Property DFewClouds() As Image
        Set(value As Image)
            MDFewClouds = value
        End Set
    End Property

    Public WriteOnly Property NFewClouds() As Image
        Set(value As Image)
            MNFewClouds = value
        End Set
    End Property

    Public WriteOnly Property DScatteredClouds() As Image
        Set(value As Image)
            MDScatteredClouds = value
        End Set
    End Property

    Public WriteOnly Property NScatteredClouds() As Image
        Set(value As Image)
            MNScatteredClouds = value
        End Set
    End Property

    Public WriteOnly Property DBrokenClouds() As Image
        Set(value As Image)
            MDBrokenClouds = value
        End Set
    End Property

    Public WriteOnly Property NBrokenClouds() As Image
        Set(value As Image)
            MNBrokenClouds = value
        End Set
    End Property

    Public WriteOnly Property DShowerRain() As Image
        Set(value As Image)
            MDShowerRain = value
        End Set
    End Property

    Public WriteOnly Property NShowerRain() As Image
        Set(value As Image)
            MNShowerRain = value
        End Set
    End Property

    Public WriteOnly Property DRain() As Image
        Set(value As Image)
            MDRain = value
        End Set
    End Property

    Public WriteOnly Property NRain() As Image
        Set(value As Image)
            MNRain = value
        End Set
    End Property

    Public WriteOnly Property DThunderstorm() As Image
        Set(value As Image)
            MDThunderstorm = value
        End Set
    End Property

    Public WriteOnly Property NThunderstorm() As Image
        Set(value As Image)
            MNThunderstorm = value
        End Set
    End Property

    Public WriteOnly Property DSnow() As Image
        Set(value As Image)
            MDSnow = value
        End Set
    End Property

    Public WriteOnly Property NSnow() As Image
        Set(value As Image)
            MNSnow = value
        End Set
    End Property

    Public WriteOnly Property DMist() As Image
        Set(value As Image)
            MDMist = value
        End Set
    End Property

    Public WriteOnly Property NMist() As Image
        Set(value As Image)
            MNMist = value
        End Set
    End Property

    ' Coin à arrondir
    Private _RoundValue As Integer

    Public Property RoundValue() As Integer
        Get
            Return _RoundValue
        End Get
        Set(ByVal Value As Integer)
            _RoundValue = Value
        End Set
    End Property

    ''' <summary>
    ''' RoundValue and RoundPos are read only in Load, so they must be set before the form is shown;
    ''' changing them afterwards does not reshape the window.
    ''' </summary>
    Public Property RoundPos As Integer

#End Region

    ''' <summary>
    ''' Every label, picture box and the main panel route their clicks here, so a click anywhere on
    ''' the popup dismisses it. InfoView is cleared before Close.
    ''' </summary>
    Private Sub FrmDayInfo_Click(sender As Object, e As EventArgs) Handles Me.Click, TableLayoutPanel_Main.Click, PictureBox_Vent.Click, PictureBox_Vent1.Click, PictureBox1.Click, PictureBox2.Click, PictureBox3.Click, PictureBox5.Click, PictureBox6.Click, PictureBox7.Click, PictureBox8.Click, Label_Town.Click, Label_Description.Click, Label_Temp.Click, Label_Cloud.Click, Label_Humid.Click, Label_Press.Click, Label_Wind.Click, Label_WinDeg.Click, Label_FeelLike.Click, Label_Date.Click, PictureBox_Day1.Click, PictureBox_Day2.Click, PictureBox_Day3.Click, PictureBox_Day4.Click, PictureBox_Day5.Click, Label1.Click, Label2.Click, Label3.Click, Label4.Click, Label5.Click
        ' Remise à zero de la fenetre d'info météo ouverte
        InfoView = False
        Close()
    End Sub

    Private Sub FrmDayInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Definition de la forme de la fenetre
        If RoundValue > 0 AndAlso RoundPos > 0 Then
            ' The region is replaced only when both values are above zero. RoundPos 1 passes
            ' Corner.None, 2 the bottom pair and 3 the top pair to ClassShape.RoundedRegion with
            ' the current Size. Any other RoundPos keeps the normal rectangular window.
            Select Case RoundPos
                Case 1
                    Region = ClassShape.RoundedRegion(Size, RoundValue, ClassShape.Corner.None)
                Case 2
                    Region = ClassShape.RoundedRegion(Size, RoundValue, ClassShape.Corner.BottomRight Or ClassShape.Corner.BottomLeft)
                Case 3
                    Region = ClassShape.RoundedRegion(Size, RoundValue, ClassShape.Corner.TopLeft Or ClassShape.Corner.TopRight)
            End Select
        End If

        ' Affichage
        AffMeteo(0)

    End Sub

    ''' <summary>
    ''' MMPos must be a valid index into PMeteo.list. Vent is switched off at the start and on again
    ''' once Sauve_Vent and the new interval are set, so its countdown restarts with the new speed.
    ''' </summary>
    Private Sub AffMeteo(ByVal MMPos As Integer)
        ' Desactivation du Timer de Vent
        Vent.Enabled = False

        ' Affichages des données passées en Paramètre
        TextSizeLabel(Label_Description, 9, (Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(PMeteo.list(MMPos).weather(0).description)), 3)
        ' The description above is title-cased with the current culture, e.g. "light rain" becomes
        ' "Light Rain". These values are shown as the reading holds them, with only a unit suffix
        ' added and no rounding.
        TextSizeLabel(Label_Humid, 9, (PMeteo.list(MMPos).main.humidity & "%"), 3)
        TextSizeLabel(Label_Press, 9, (PMeteo.list(MMPos).main.pressure & "hPa"), 3)
        TextSizeLabel(Label_Temp, 14, (PMeteo.list(MMPos).main.temp & "°"), 3)
        TextSizeLabel(Label_FeelLike, 9, (PMeteo.list(MMPos).main.feels_like & "°"), 3)
        TextSizeLabel(Label_Cloud, 9, (PMeteo.list(MMPos).clouds.all & "%"), 3)
        ' NwTown is the same for every reading; only the values read from PMeteo change with
        ' MMPos.
        TextSizeLabel(Label_Town, 9, (NwTown), 3)

        If MMetric Then
            ' Multiplying by 3.6 converts metres per second to km/h: a speed of 5 shows "18 Km/H".
            TextSizeLabel(Label_Wind, 9, ((PMeteo.list(MMPos).wind.speed * 3.6).ToString & " Km/H"), 3)
        Else
            TextSizeLabel(Label_Wind, 9, (PMeteo.list(MMPos).wind.speed.ToString & " m/H"), 3)
        End If

        TextSizeLabel(Label_WinDeg, 9, (GetWindegre(PMeteo.list(MMPos).wind.deg)), 3)
        ' CDate parses dt_txt with the current culture, and the long date and short time are both
        ' formatted by that culture.
        TextSizeLabel(Label_Date, 9, (CDate(PMeteo.list(MMPos).dt_txt).ToLongDateString + " " + CDate(PMeteo.list(MMPos).dt_txt).ToShortTimeString), 3)

        ' GetIcone returns Nothing for an unknown icon code, which leaves this picture box empty.
        PictureBox_Weather.Image = GetIcone(PMeteo.list(MMPos).weather(0).icon)

        ' Sauvegarde de la direction du vent
        Sauve_Vent = PMeteo.list(MMPos).wind.deg

        ' Gestion de la vitesse du vent (Inverse au nombre de Km/H)
        Dim DTime As Integer = 100

        If MMetric Then
            ' Faster wind gives a shorter interval and a quicker swing. Metric speed 5 m/s becomes
            ' 18 km/h and gives 82 ms; imperial uses the raw speed, so 5 gives 95 ms. CInt rounds
            ' to the nearest whole number.
            DTime -= CInt(PMeteo.list(MMPos).wind.speed * 3.6)
        Else
            DTime -= CInt(PMeteo.list(MMPos).wind.speed)
        End If
        ' Floor for strong wind: 30 m/s in metric gives 100 - 108 = -8, which is raised to 5 ms.
        If DTime < 5 Then DTime = 5

        ' Passage Vitesse au Timer Vent
        Vent.Interval = DTime

        ' Activation du Timer de Vent
        Vent.Enabled = True

        ' Changement des icones et labels des 5 jours
        Dim FirstDay As Date = FirstForecastDay()
        ' Each of the five days scans the whole list again, starting from the date
        ' FirstForecastDay returns.
        For jour As Integer = 0 To 4
            ' Recherche de l'index à affiché pour 1 jour
            Dim MIndex As Integer = -1

            ' Nombre de relevés de chaque Jour
            Dim MnJour As Integer = 0

            For a As Integer = 0 To PMeteo.list.Length - 1
                ' Each reading is matched on year, month and day against FirstDay plus jour, in
                ' local time. CDate parses dt_txt with the current culture.
                If CDate(PMeteo.list(a).dt_txt).Year = FirstDay.AddDays(jour).Year AndAlso CDate(PMeteo.list(a).dt_txt).Month = FirstDay.AddDays(jour).Month AndAlso CDate(PMeteo.list(a).dt_txt).Day = FirstDay.AddDays(jour).Day Then
                    ' Only the first matching index is kept, while MnJour counts every match.
                    ' Adding an offset to that first index therefore relies on each day's readings
                    ' being contiguous and in time order in the list.
                    If MIndex = -1 Then MIndex = a
                    MnJour += 1
                End If
            Next

            ' Affichage de l'icone Midi pour 3+ jours
            If MnJour > 2 Then
                ' A day with three or more readings shows its third one, i.e. the first index plus
                ' two. A day with one or two readings shows its last one. For example, readings
                ' starting at index 3 give index 5. Counted from FirstDay, the five-day forecast
                ' has readings for each of the five days.
                MIndex += 2
            Else
                ' With two readings at indexes 38 and 39, MIndex becomes 38 + 1 = 39. With a
                ' single reading it stays on that reading.
                MIndex += MnJour - 1
            End If

            ' Each day writes to its own picture box and label. The "ddd d" format gives the
            ' abbreviated weekday and the day of the month in the current culture.
            Select Case jour
                Case 0
                    PictureBox_Day1.Image = GetIcone(PMeteo.list(MIndex).weather(0).icon)
                    TextSizeLabel(Label1, 9, Format(CDate(PMeteo.list(MIndex).dt_txt), "ddd d"), 3)
                Case 1
                    PictureBox_Day2.Image = GetIcone(PMeteo.list(MIndex).weather(0).icon)
                    TextSizeLabel(Label2, 9, Format(CDate(PMeteo.list(MIndex).dt_txt), "ddd d"), 3)
                Case 2
                    PictureBox_Day3.Image = GetIcone(PMeteo.list(MIndex).weather(0).icon)
                    TextSizeLabel(Label3, 9, Format(CDate(PMeteo.list(MIndex).dt_txt), "ddd d"), 3)
                Case 3
                    PictureBox_Day4.Image = GetIcone(PMeteo.list(MIndex).weather(0).icon)
                    TextSizeLabel(Label4, 9, Format(CDate(PMeteo.list(MIndex).dt_txt), "ddd d"), 3)
                Case 4
                    PictureBox_Day5.Image = GetIcone(PMeteo.list(MIndex).weather(0).icon)
                    TextSizeLabel(Label5, 9, Format(CDate(PMeteo.list(MIndex).dt_txt), "ddd d"), 3)
            End Select
        Next
    End Sub   ' Sub AffMeteo(ByVal MMPos As Integer)

    'Conversion de Degré en symbole de direction du vent.
    Private Shared Function GetWindegre(ByVal Win As Integer) As String
        ' Win is an Integer, so the half-degree bounds split between whole numbers: 22 gives "NNE"
        ' and 23 gives "NE"; 200 gives "SSO", 300 gives "NO".
        If Win = 0 Then
            Return ("N")
        ElseIf (Win > 0) AndAlso (Win <= 22.5) Then
            Return ("NNE")
        ElseIf (Win > 22.5) AndAlso (Win <= 45) Then
            Return ("NE")
        ElseIf (Win > 45) AndAlso (Win <= 67.5) Then
            Return ("ENE")
        ElseIf (Win > 67.5) AndAlso (Win <= 90) Then
            Return ("E")
        ElseIf (Win > 90) AndAlso (Win <= 112.5) Then
            Return ("ESE")
        ElseIf (Win > 112.5) AndAlso (Win <= 135) Then
            Return ("SE")
        ElseIf (Win > 135) AndAlso (Win <= 157.5) Then
            Return ("SSE")
        ElseIf (Win > 157.5) AndAlso (Win <= 180) Then
            Return ("S")
        ElseIf (Win > 180) AndAlso (Win <= 202.5) Then
            Return ("SSO")
        ElseIf (Win > 202.5) AndAlso (Win <= 225) Then
            Return ("SO")
        ElseIf (Win > 225) AndAlso (Win <= 247.5) Then
            Return ("OSO")
        ElseIf (Win > 247.5) AndAlso (Win <= 270) Then
            Return ("O")
        ElseIf (Win > 270) AndAlso (Win <= 292.5) Then
            Return ("ONO")
        ElseIf (Win > 292.5) AndAlso (Win <= 315) Then
            Return ("NO")
        ElseIf (Win > 315) AndAlso (Win <= 337) Then
            ' 316 to 337 gives "NNO", and 338 to 359 falls into the next branch and returns "N",
            ' the same as 0.
            Return ("NNO")
        ElseIf (Win > 337) AndAlso (Win <= 359) Then
            Return ("N")
        End If
        ' Reached only for values below 0 or above 359, which show an empty direction label.
        Return ("")
    End Function ' End Function GetWindegre(ByVal Win As Integer) As String

    Private Sub Button_Plus_Click(sender As Object, e As EventArgs) Handles Button_Plus.Click
        ' Météo Suivante
        If Tpos < (PMeteo.list.Count - 1) Then
            ' Stops at the last reading with no wrap-around; at the end further clicks do nothing.
            Tpos += 1
            AffMeteo(Tpos)
        End If
    End Sub

    Private Sub Button_Moins_Click(sender As Object, e As EventArgs) Handles Button_Moins.Click
        ' Météo Précédente
        If Tpos > 0 Then
            ' Stops at the first reading; AffMeteo runs only when the index actually changes.
            Tpos -= 1
            AffMeteo(Tpos)
        End If
    End Sub

#Region "Evènements Vent"
    ''' <summary>
    '''     gere la rotation de l'étoile du vent.. pas du vent.
    ''' </summary>
    Private Sub Vent1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Vent.Tick
        ' Rotation de l'image; the previous turned copy is released.
        Dim Previous As Image = PictureBox_Vent1.Image
        ' Always rotates the unturned source image in PictureBox_Vent, so the turns never build
        ' up. The angle used is Sauve_Vent + Pos_Vent.
        PictureBox_Vent1.Image = Rotation_Vent(PictureBox_Vent.Image, Sauve_Vent + Pos_Vent)
        ' The old image is disposed only after the new one is assigned, so the picture box never
        ' holds a disposed image. Without this, a new bitmap would pile up on every tick.
        If Previous IsNot Nothing Then Previous.Dispose()

        ' Calcul des variations
        If Pos_Vent > Delta_Vent Then Add_Vent = -1
        ' Trace from the start: offsets drawn go 1 to 6; at 6 the step turns to -1 and the offsets
        ' run 5 down to -6; at -6 it turns back to +1. The image therefore swings six steps each
        ' side of the wind direction, one step per tick.
        If Pos_Vent < -Delta_Vent Then Add_Vent = 1
        Pos_Vent += Add_Vent
    End Sub
#End Region

    ''' <summary>
    '''     Obtention de l'icone associé à la météo
    ''' </summary>
    ''' <param name="Texte">param envoyé par la requete Json</param>
    ''' <returns>Renvoi l'image associer à Texte</returns>
    Private Function GetIcone(Texte As String) As Image
        Dim Img As Image = Nothing

        If Texte IsNot String.Empty Then
            Texte = Texte.Trim
            ' After trimming, the first two characters are the condition code and the rest is
            ' compared with "d" exactly. Any other suffix picks the night image: "10n" gives the
            ' night rain image. The text needs at least two characters for Substring(0, 2).
            Select Case Texte.Substring(0, 2)
                Case "01"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        ' An image set through the matching property wins; otherwise a new image
                        ' is decoded from the built-in byte data on each call. The same pattern
                        ' repeats for every code below.
                        If MDClearSky Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdClearSky)
                        Else
                            Img = MDClearSky
                        End If
                    Else
                        If MNClearSky Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnClearSky)
                        Else
                            Img = MNClearSky
                        End If
                    End If
                Case "02"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDFewClouds Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdFewClouds)
                        Else
                            Img = MDFewClouds
                        End If
                    Else
                        If MNFewClouds Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnFewClouds)
                        Else
                            Img = MNFewClouds
                        End If
                    End If
                Case "03"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDScatteredClouds Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdScatteredClouds)
                        Else
                            Img = MDScatteredClouds
                        End If
                    Else
                        If MNScatteredClouds Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnScatteredClouds)
                        Else
                            Img = MNScatteredClouds
                        End If
                    End If
                Case "04"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDBrokenClouds Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdBrokenClouds)
                        Else
                            Img = MDBrokenClouds
                        End If
                    Else
                        If MNBrokenClouds Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnBrokenClouds)
                        Else
                            Img = MNBrokenClouds
                        End If
                    End If
                Case "09"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDShowerRain Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdShowerRain)
                        Else
                            Img = MDShowerRain
                        End If
                    Else
                        If MNShowerRain Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnShowerRain)
                        Else
                            Img = MNShowerRain
                        End If
                    End If
                Case "10"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDRain Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdRain)
                        Else
                            Img = MDRain
                        End If
                    Else
                        If MNRain Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnRain)
                        Else
                            Img = MNRain
                        End If
                    End If
                Case "11"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDThunderstorm Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdThunderstorm)
                        Else
                            Img = MDThunderstorm
                        End If
                    Else
                        If MNThunderstorm Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnThunderstorm)
                        Else
                            Img = MNThunderstorm
                        End If
                    End If
                Case "13"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDSnow Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdSnow)
                        Else
                            Img = MDSnow
                        End If
                    Else
                        If MNSnow Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnSnow)
                        Else
                            Img = MNSnow
                        End If
                    End If
                Case "50"
                    If Texte.Substring(2) = "d" Then ' Daytime ?
                        If MDMist Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMdMist)
                        Else
                            Img = MDMist
                        End If
                    Else
                        If MNMist Is Nothing Then
                            Img = MeteoControlByteArrayToImage(MMnMist)
                        Else
                            Img = MNMist
                        End If
                    End If
                ' Codes outside the handled set return Nothing, which leaves the target picture
                ' box blank.
                Case Else
                    Img = Nothing
            End Select
            Return (Img)
        End If
        ' Reached when Texte is String.Empty; the caller then gets no image.
        Return (Nothing)
    End Function

End Class
