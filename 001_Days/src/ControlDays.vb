''' <summary>
''' Shows one day's weather as a fitted date label, a fitted temperature label, an icon and, when
''' MeteoDetail is set, a wind compass that swings around the wind direction. The properties only
''' store values. Nothing is redrawn until Aff runs, which happens on every paint, Refresh or text
''' change. Aff copies the colours, shrinks the label fonts to fit, and either sets the timer speed
''' from the wind speed and shows the wind row or hides that row. Each timer tick replaces the
''' compass picture with Bousole rotated by the saved direction plus a swinging offset.
''' </summary>
Public Class ControlDays
    Inherits UserControl
    ''' <summary>
    ''' The swing turns back once Pos_Vent01 passes this bound, so the drawn offset runs from -6 to
    ''' 6 degrees.
    ''' </summary>
    Private Const Delta_Vent As Integer = 5
    Private Pos_Vent01 As Integer = 1
    Private Add_Vent01 As Integer = 1
    ''' <summary>
    ''' Base angle in degrees, copied from MeteoWindeg by Aff each time details are shown.
    ''' </summary>
    Private Sauve_Vent01 As Double

    Private _Bousole As Image
    Private _MeteoDate As String
    Private _MeteoTemp As String
    Private _MeteoIcone As Image
    Private _MeteoWinSpeed As Integer
    Private _MeteoWindeg As Integer
    Private _ShowPic As PictureBoxSizeMode
    Private _MeteoDetail As Boolean

    Public Property Bousole() As Image
        Set(value As Image)
            _Bousole = value
        End Set
        Get
            Return _Bousole
        End Get
    End Property
    Public Property MeteoDate() As String
        Set(value As String)
            _MeteoDate = value
        End Set
        Get
            Return _MeteoDate
        End Get
    End Property

    Public Property MeteoTemp() As String
        Set(value As String)
            _MeteoTemp = value
        End Set
        Get
            Return _MeteoTemp
        End Get
    End Property

    Public Property MeteoIcone() As Image
        Set(value As Image)
            _MeteoIcone = value
        End Set
        Get
            Return _MeteoIcone
        End Get
    End Property

    Public Property MeteoWinSpeed() As Integer
        Set(value As Integer)
            _MeteoWinSpeed = value
        End Set
        Get
            Return _MeteoWinSpeed
        End Get
    End Property
    Public Property MeteoWindeg() As Integer
        Set(value As Integer)
            _MeteoWindeg = value
        End Set
        Get
            Return _MeteoWindeg
        End Get
    End Property
    Public Property ShowPic() As PictureBoxSizeMode
        Set(value As PictureBoxSizeMode)
            _ShowPic = value
        End Set
        Get
            Return _ShowPic
        End Get
    End Property

    Public Property MeteoDetail() As Boolean
        Set(value As Boolean)
            _MeteoDetail = value
        End Set
        Get
            Return _MeteoDetail
        End Get
    End Property

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
    End Sub

    ''' <summary>
    ''' Clicks on any child picture or label are raised as this control's own Click, so a host
    ''' handles one event.
    ''' </summary>
    Private Sub Days_Click(sender As Object, e As EventArgs) Handles Label_Temp.Click, Label_Date.Click, PictureBox_Vent.Click, PictureBox_Thermo.Click, PictureBox_Icone.Click
        OnClick(e)
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Aff()
    End Sub
    ''' <summary>
    ''' Aff later rebuilds both label fonts from the font name alone, so only the family of this
    ''' font lasts, not its size or style.
    ''' </summary>
    Public Sub TextFont(sender As Object, e As EventArgs) Handles MyBase.FontChanged
        Label_Date.Font = Me.Font
        Label_Temp.Font = Me.Font
    End Sub
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Aff()
    End Sub

    ''' <summary>
    ''' Aff runs on every paint, so it must stay cheap and must not invalidate the control, or
    ''' painting would repeat.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Aff()
    End Sub

    Private Sub Timer_Vent_Tick(sender As Object, e As EventArgs) Handles Timer_Vent.Tick
        ' The previous turned copy is released once the new one is shown.
        Dim Previous As Image = PictureBox_Vent.Image
        ' With a direction of 90 and an offset of 3, the compass is drawn at 93 degrees.
        PictureBox_Vent.Image = Rotation_Vent(Bousole, Sauve_Vent01 + Pos_Vent01)
        If Previous IsNot Nothing Then Previous.Dispose()
        ' The offset is drawn before the bound check, so it climbs 1 to 6, then falls to -6, then
        ' climbs again.
        If Pos_Vent01 > Delta_Vent Then
            Add_Vent01 = -1
        End If

        If Pos_Vent01 < -Delta_Vent Then
            Add_Vent01 = 1
        End If
        Pos_Vent01 += Add_Vent01
    End Sub

    Private Sub Aff()
        PictureBox_Icone.SizeMode = ShowPic
        PictureBox_Icone.BackColor = Me.BackColor
        PictureBox_Thermo.BackColor = Me.BackColor
        PictureBox_Vent.BackColor = Me.BackColor

        Label_Date.ForeColor = Me.ForeColor
        Label_Temp.ForeColor = Me.ForeColor

        TextSizeLabel(Label_Date, 9, MeteoDate, 3)
        TextSizeLabel(Label_Temp, 9, MeteoTemp, 3)

        PictureBox_Icone.Image = MeteoIcone

        If MeteoDetail Then
            Sauve_Vent01 = MeteoWindeg
            ' Stronger wind ticks faster: a speed of 30 gives 70 ms, and any speed of 95 or more
            ' is clamped to 5 ms.
            Dim VitTimer = 100 - MeteoWinSpeed
            If VitTimer < 5 Then VitTimer = 5
            Timer_Vent.Interval = VitTimer
            ' Row 2 holds the wind display. A height of 50 shows it and 0 hides it.
            TableLayoutPanel_Main.RowStyles.Item(2).Height = 50
        Else
            TableLayoutPanel_Main.RowStyles.Item(2).Height = 0
        End If

        ' The compass animates only while details are shown.
        Timer_Vent.Enabled = MeteoDetail

    End Sub

    ''' <summary>
    ''' Tries font sizes from CurSize downward in 0.5 steps until the text fits both the label's
    ''' width and height, never going below Min. From 9, it tries 9, 8.5, 8 and so on, and stops at
    ''' the first size that fits or at 3. Any exception empties the label and sets the Min size.
    ''' </summary>
    Public Shared Sub TextSizeLabel(Obj As Label, CurSize As Single, Texte As String, Optional Min As Single = 3)
        Try
            Obj.Text = Texte
            ' Ajustement de Taille du texte
            Dim Step01 As Single = 0.5
            While CurSize > Min
                Dim size As Size
                Using MeasureFont As New Font(Obj.Font.Name, CurSize)
                    size = TextRenderer.MeasureText(Obj.Text, MeasureFont)
                End Using
                If size.Height > Obj.Height OrElse size.Width > Obj.Width Then
                    CurSize = CurSize - Step01
                Else
                    Exit While
                End If

            End While
            ' Also covers a starting CurSize already at or below Min, in which case Min is used.
            If CurSize > Min Then
                Obj.Font = New Font(Obj.Font.Name, CurSize)
            Else
                Obj.Font = New Font(Obj.Font.Name, Min)
            End If
        Catch
            Obj.Text = String.Empty
            Obj.Font = New Font(Obj.Font.Name, Min)
        End Try

    End Sub
    ''' <summary>
    ''' Returns a new bitmap of Im1 rotated by Angle degrees about its centre, sized to hold the
    ''' turned corners. Nothing in gives nothing out. The caller owns the result.
    ''' </summary>
    Public Shared Function Rotation_Vent(Im1 As Image, Angle As Double) As Image
        If Im1 Is Nothing Then Return Nothing

        Dim Img = New Bitmap(Im1)

        Dim hauteur As Single
        Dim largeur As Single
        Dim directrice As Single
        Dim perpendiculaire As Single
        Dim S_max_image_tourne As Single
        Dim P_max_image_tourne As Single

        largeur = Img.Width
        hauteur = Img.Height

        ' The points are integer Points, so halves and rotated coordinates are rounded on
        ' assignment.
        Dim P_image(0 To 3) As Point

        P_image(0).X = 0
        P_image(0).Y = 0
        P_image(1).X = largeur
        P_image(1).Y = 0
        P_image(2).X = 0
        P_image(2).Y = hauteur
        P_image(3).X = largeur
        P_image(3).Y = hauteur


        Dim DemiLargeur = largeur / 2
        Dim DemiHauteur = hauteur / 2

        For i = 0 To 3
            P_image(i).X = P_image(i).X - DemiLargeur
            P_image(i).Y = P_image(i).Y - DemiHauteur
        Next i

        Dim Sinus As Single
        Dim Cosinus As Single

        Dim Angle_Radians As Single

        Angle_Radians = Angle * Math.PI / 180

        Sinus = Math.Sin(Angle_Radians)
        Cosinus = Math.Cos(Angle_Radians)

        Dim P_Sauve_1 As Single
        Dim P_Sauve_2 As Single

        For i = 0 To 3
            P_Sauve_1 = P_image(i).X
            P_Sauve_2 = P_image(i).Y
            ' At 90 degrees this maps (x, y) to (y, -x), so the corner (w/2, -h/2) becomes (-h/2,
            ' -w/2).
            P_image(i).X = P_Sauve_1 * Cosinus + P_Sauve_2 * Sinus
            P_image(i).Y = -P_Sauve_1 * Sinus + P_Sauve_2 * Cosinus
        Next i

        ' Despite the names, these track the smallest X and Y among the turned corners.
        S_max_image_tourne = P_image(0).X
        P_max_image_tourne = P_image(0).Y

        For i = 1 To 3
            If S_max_image_tourne > P_image(i).X Then S_max_image_tourne = P_image(i).X
            If P_max_image_tourne > P_image(i).Y Then P_max_image_tourne = P_image(i).Y
        Next i

        ' Moves the turned corners so that the smallest X and Y sit at 0.
        For i = 0 To 3
            P_image(i).X = P_image(i).X - S_max_image_tourne
            P_image(i).Y = P_image(i).Y - P_max_image_tourne
        Next i

        ' The turned corners are symmetric about the centre, so twice the most negative coordinate
        ' is the full extent. For a 100 by 50 image at 90 degrees, the minimum X is -25 and the
        ' minimum Y is -50, giving 50 by 100.
        Dim FinalImage As Bitmap = New Bitmap(CInt(-2 * S_max_image_tourne), CInt(-2 * P_max_image_tourne))

        Dim Gr_Image_Tournee As Graphics
        Gr_Image_Tournee = Graphics.FromImage(FinalImage)

        ' DrawImage with three points takes the upper-left, upper-right and lower-left corners,
        ' which are entries 0, 1 and 2, so the fourth is dropped.
        ReDim Preserve P_image(0 To 2)
        Gr_Image_Tournee.DrawImage(Img, P_image)
        ' The Graphics and the working copy are released, leaving only FinalImage for the caller.
        Gr_Image_Tournee.Dispose()
        Img.Dispose()

        Return FinalImage

    End Function

End Class
