Imports System.IO

''' <summary>
''' The built-in weather pictures, day (MMd) and night (MMn), and the error picture, as image files.
''' The original art is missing: each one is a blank placeholder.
''' </summary>
Public Module ModPictures
    Private ReadOnly Blank As Byte() = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAACAAAAAgCAYAAABzenr0AAAAGklEQVR42u3BAQEAAACCIP+vbkhAAQAAAO8GECAAAcm1w7EAAAAASUVORK5CYII=")

    Public MMdClearSky As Byte() = Blank
    Public MMnClearSky As Byte() = Blank
    Public MMdFewClouds As Byte() = Blank
    Public MMnFewClouds As Byte() = Blank
    Public MMdScatteredClouds As Byte() = Blank
    Public MMnScatteredClouds As Byte() = Blank
    Public MMdBrokenClouds As Byte() = Blank
    Public MMnBrokenClouds As Byte() = Blank
    Public MMdShowerRain As Byte() = Blank
    Public MMnShowerRain As Byte() = Blank
    Public MMdRain As Byte() = Blank
    Public MMnRain As Byte() = Blank
    Public MMdThunderstorm As Byte() = Blank
    Public MMnThunderstorm As Byte() = Blank
    Public MMdSnow As Byte() = Blank
    Public MMnSnow As Byte() = Blank
    Public MMdMist As Byte() = Blank
    Public MMnMist As Byte() = Blank
    Public MError As Byte() = Blank

    ''' <summary>
    ''' The stream stays open, as an image read from a stream needs it for its whole life.
    ''' </summary>
    Public Function MeteoControlByteArrayToImage(ByVal Bytes As Byte()) As Image
        Return Image.FromStream(New MemoryStream(Bytes))
    End Function
End Module
