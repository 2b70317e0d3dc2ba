''' <summary>
''' Groups plain data classes whose lowercase property names mirror the fields of geocoding JSON
''' results, so they can be filled by name-based mapping: FindLatLon holds a place lookup, FindCity
''' holds a lookup that carries a nested Address.
''' </summary>
Public Class ClassGPS
#Region "GEO"
    Public Class Namedetails
        Public Property name() As String = ""
    End Class

    Public Class FindLatLon
        Public Property place_id() As Integer
        Public Property licence() As String
        Public Property osm_type() As String
        Public Property osm_id() As Long
        ''' <summary>
        ''' The bounding box is kept as an array of strings, so any numeric use needs parsing.
        ''' </summary>
        Public Property boundingbox() As String()
        ''' <summary>
        ''' Coordinates stay strings; lat and lon start as empty strings rather than Nothing.
        ''' </summary>
        Public Property lat() As String = ""
        Public Property lon() As String = ""
        Public Property display_name() As String
        ''' <summary>
        ''' Brackets let the VB keyword Type serve as the property name.
        ''' </summary>
        Public Property [type]() As String
        Public Property importance() As Double
        Public Property icon() As String
        Public Property namedetails() As Namedetails
    End Class

    Public Class Address
        Public Property house_number() As String
        Public Property road() As String
        Public Property town() As String
        Public Property city() As String
        Public Property county() As String
        Public Property state_district() As String
        Public Property state() As String
        Public Property postcode() As String
        Public Property country() As String
        Public Property country_code() As String
    End Class

    Public Class FindCity
        Public Property place_id() As Integer
        Public Property licence() As String
        Public Property osm_type() As String
        Public Property osm_id() As Long
        ''' <summary>
        ''' Unlike FindLatLon, these coordinates have no initializer and stay Nothing until set.
        ''' </summary>
        Public Property lat() As String
        Public Property lon() As String
        Public Property display_name() As String
        Public Property address() As Address
        Public Property boundingbox() As String()
    End Class
#End Region

End Class
