''' <summary>
''' The 5-day/3-hour forecast answer that GetMeteo deserializes, with only the members that are read.
''' </summary>
Public Class ClassMeteo
#Region "METEO"
    Public Class Main
        Public Property temp() As Double
        Public Property feels_like() As Double
        Public Property temp_min() As Double
        Public Property temp_max() As Double
        Public Property pressure() As Integer
        Public Property humidity() As Integer
    End Class

    Public Class Weather
        Public Property description() As String
        ''' <summary>
        ''' Two digits and "d" or "n", e.g. "10d"; GetIcone picks the picture from it.
        ''' </summary>
        Public Property icon() As String
    End Class

    Public Class Clouds
        Public Property all() As Integer
    End Class

    Public Class Wind
        Public Property speed() As Double
        Public Property deg() As Integer
    End Class

    Public Class List
        ''' <summary>
        ''' The reading's time as text, "yyyy-MM-dd HH:mm:ss"; the views parse it with CDate.
        ''' </summary>
        Public Property dt_txt() As String
        Public Property main() As Main
        Public Property weather() As Weather()
        Public Property clouds() As Clouds
        Public Property wind() As Wind
    End Class

    Public Class City
        Public Property name() As String
    End Class

    Public Class Meteo
        Public Property list() As List()
        Public Property city() As City
    End Class
#End Region

End Class
