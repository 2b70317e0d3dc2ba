Imports System.Drawing.Drawing2D

Public Class ClassShape

    ''' <summary>
    ''' The corners that stay square; None rounds all four.
    ''' </summary>
    <Flags>
    Public Enum Corner
        None = 0
        TopLeft = 1
        TopRight = 2
        BottomLeft = 4
        BottomRight = 8
    End Enum

    ''' <summary>
    ''' A window region of the given size whose corners are rounded with Radius, except those named
    ''' in Square.
    ''' </summary>
    Public Shared Function RoundedRegion(ByVal Taille As Size, ByVal Radius As Integer, ByVal Square As Corner) As Region
        Dim D As Integer = Radius * 2
        Dim W As Integer = Taille.Width
        Dim H As Integer = Taille.Height
        Using Path As New GraphicsPath()
            ' Clockwise from the top-left corner; a square corner is a single point of the outline.
            If Square.HasFlag(Corner.TopLeft) Then Path.AddLine(0, 0, 0, 0) Else Path.AddArc(0, 0, D, D, 180, 90)
            If Square.HasFlag(Corner.TopRight) Then Path.AddLine(W, 0, W, 0) Else Path.AddArc(W - D, 0, D, D, 270, 90)
            If Square.HasFlag(Corner.BottomRight) Then Path.AddLine(W, H, W, H) Else Path.AddArc(W - D, H - D, D, D, 0, 90)
            If Square.HasFlag(Corner.BottomLeft) Then Path.AddLine(0, H, 0, H) Else Path.AddArc(0, H - D, D, D, 90, 90)
            Path.CloseFigure()
            Return New Region(Path)
        End Using
    End Function

End Class
