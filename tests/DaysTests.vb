''' <summary>
''' Checks the day tile ControlDays and the rounded-region helper on real WinForms objects. The tile
''' test sets properties on a shown form, forces a paint with Refresh, and reads the child controls.
''' It uses WaitFor, which pumps the message loop, wherever the compass timer must tick. The shared
''' helpers are checked on fresh objects against fixed sizes and points.
''' </summary>
Public Class DaysTests

    ''' <summary>
    ''' The tile shows its data; MeteoDetail shows the bottom row and sways the compass, faster
    ''' for stronger wind, releasing each turned copy, or hides the row; a click on one of its parts
    ''' reaches the host.
    ''' </summary>
    <Fact>
    Public Sub TileShowsDataAndDetailRow()
        Using F As New Form(), D As New ControlDays With {.MeteoDate = "Monday 14", .MeteoTemp = "12.3°", .MeteoDetail = True, .MeteoWinSpeed = 30, .Bousole = New Bitmap(20, 20)}
            F.Controls.Add(D)
            F.Show()
            D.Refresh()
            Assert.Equal("Monday 14", D.Label_Date.Text)
            Assert.Equal("12.3°", D.Label_Temp.Text)
            Assert.Equal(50, D.TableLayoutPanel_Main.RowStyles(2).Height)
            ' Wind speeds 30 and 99 give intervals 70 and 5, so a stronger wind makes the compass
            ' tick faster.
            Assert.Equal(70, D.Timer_Vent.Interval)
            Assert.True(WaitFor(Function() D.PictureBox_Vent.Image IsNot Nothing, 2))
            Dim Turned As Image = D.PictureBox_Vent.Image
            Assert.True(WaitFor(Function() D.PictureBox_Vent.Image IsNot Turned, 2))
            ' A disposed Bitmap throws ArgumentException on Width, so this proves the tile
            ' released the earlier turned copy.
            Assert.Throws(Of ArgumentException)(Function() Turned.Width)

            D.MeteoWinSpeed = 99
            D.Refresh()
            Assert.Equal(5, D.Timer_Vent.Interval)

            D.MeteoDetail = False
            D.Refresh()
            Assert.Equal(0, D.TableLayoutPanel_Main.RowStyles(2).Height)
            Assert.False(D.Timer_Vent.Enabled)

            Dim Clicks As Integer
            AddHandler D.Click, Sub() Clicks += 1
            ' OnClick is protected, so reflection raises the picture's click; the count shows it
            ' reached the tile's own Click event.
            CallPrivate(D.PictureBox_Icone, "OnClick", EventArgs.Empty)
            Assert.Equal(1, Clicks)
        End Using
    End Sub

    <Fact>
    Public Sub TextShrinksToFitDownToItsMinimum()
        Using L As New Label With {.Width = 120, .Height = 20}
            ControlDays.TextSizeLabel(L, 9, "Hi", 3)
            Assert.Equal(9, L.Font.Size)
            ControlDays.TextSizeLabel(L, 9, "Wednesday 16 December", 3)
            Assert.InRange(L.Font.Size, 3.5, 8.5)
            ControlDays.TextSizeLabel(L, 9, New String("W"c, 80), 3)
            ' Eighty W's cannot fit at any size, so the font stops at the minimum of 3 and the
            ' text is still kept whole.
            Assert.Equal(3, L.Font.Size)
            Assert.Equal(New String("W"c, 80), L.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CompassTurnsInItsBoundingBox()
        Assert.Equal(New Size(50, 50), ControlDays.Rotation_Vent(New Bitmap(50, 50), 0).Size)
        Assert.Equal(New Size(50, 50), ControlDays.Rotation_Vent(New Bitmap(50, 50), 90).Size)
        ' At 45° the box grows to 50 × (cos 45° + sin 45°) ≈ 70.7 pixels.
        Assert.InRange(ControlDays.Rotation_Vent(New Bitmap(50, 50), 45).Width, 70, 71)
        Assert.Null(ControlDays.Rotation_Vent(Nothing, 45))
    End Sub

    ''' <summary>
    ''' The detail window's corners: those named stay square, the others are cut by the radius.
    ''' </summary>
    <Fact>
    Public Sub RoundedRegionKeepsNamedCornersSquare()
        ' These points sit one pixel in from each corner of the 100 by 80 size, inside any
        ' 15-pixel arc's cut-off.
        Dim Corners As Point() = {New Point(1, 1), New Point(98, 1), New Point(1, 78), New Point(98, 78)}
        Dim All As Region = ClassShape.RoundedRegion(New Size(100, 80), 15, ClassShape.Corner.None)
        Assert.True(All.IsVisible(50, 40))
        Assert.All(Corners, Sub(P) Assert.False(All.IsVisible(P)))

        Dim Up As Region = ClassShape.RoundedRegion(New Size(100, 80), 15, ClassShape.Corner.BottomLeft Or ClassShape.Corner.BottomRight)
        ' The points run top-left, top-right, bottom-left, bottom-right, so only the squared
        ' bottom corners stay inside.
        Assert.Equal({False, False, True, True}, Corners.Select(Function(P) Up.IsVisible(P)).ToArray())
    End Sub

End Class
