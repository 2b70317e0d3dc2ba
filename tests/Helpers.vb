Imports System.Reflection

''' <summary>
''' What the tests share: the key the forecast stand-in accepts, waiting on the message loop,
''' private members, and a forecast made by hand.
''' </summary>
Module Helpers
    Public Const Key As String = "demo-key"

    Function WaitFor(ByVal Condition As Func(Of Boolean), ByVal Seconds As Integer) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do Until Condition() OrElse Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Condition()
    End Function

    ''' <summary>Calls a private or protected method; Target is the object, or the type for a Shared one.</summary>
    Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        Dim T As Type = If(TypeOf Target Is Type, Target, Target.GetType())
        Return T.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(If(TypeOf Target Is Type, Nothing, Target), Args)
    End Function

    ''' <summary>
    ''' Counts(i) readings on today plus i days, from 08:00 every 3 hours; reading n has temperature n.
    ''' </summary>
    Function Forecast(ParamArray Counts As Integer()) As ClassMeteo.Meteo
        Dim Readings As New List(Of ClassMeteo.List)
        For Day As Integer = 0 To Counts.Length - 1
            For R As Integer = 0 To Counts(Day) - 1
                Readings.Add(New ClassMeteo.List With {
                    .dt_txt = Date.Today.AddDays(Day).AddHours(8 + 3 * R).ToString("yyyy-MM-dd HH:mm:ss"),
                    .main = New ClassMeteo.Main With {.temp = Readings.Count, .humidity = 50, .pressure = 1000},
                    .weather = {New ClassMeteo.Weather With {.description = "rain", .icon = "10d"}},
                    .clouds = New ClassMeteo.Clouds With {.all = 90},
                    .wind = New ClassMeteo.Wind With {.speed = 1, .deg = 90}})
            Next
        Next
        Return New ClassMeteo.Meteo With {.list = Readings.ToArray(), .city = New ClassMeteo.City With {.name = "Town"}}
    End Function
End Module
