' Stand-in for the location device (System.Device.Location), which Mono does not have. It holds
' only the members that Meteo calls. It reads no sensor: it reports the position given by the
' environment variable GEO_POSITION, "lat;lon" with a dot decimal, and an unknown position when
' that is unset or unreadable.
Imports System.Globalization
Imports System.Threading

Namespace Location

    Public Enum GeoPositionAccuracy
        [Default]
        High
    End Enum

    Public Enum GeoPositionStatus
        Ready
        Initializing
        NoData
        Disabled
    End Enum

    Public Class GeoCoordinate
        Public Sub New(ByVal Latitude As Double, ByVal Longitude As Double)
            Me.Latitude = Latitude
            Me.Longitude = Longitude
        End Sub

        Public ReadOnly Property Latitude As Double
        Public ReadOnly Property Longitude As Double

        Public ReadOnly Property IsUnknown As Boolean
            Get
                Return Double.IsNaN(Latitude) OrElse Double.IsNaN(Longitude)
            End Get
        End Property
    End Class

    Public Class GeoPosition(Of T)
        Public Sub New(ByVal Location As T)
            Me.Location = Location
        End Sub

        Public ReadOnly Property Location As T
    End Class

    Public Class GeoPositionStatusChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal Status As GeoPositionStatus)
            Me.Status = Status
        End Sub

        Public ReadOnly Property Status As GeoPositionStatus
    End Class

    Public Class GeoCoordinateWatcher
        Implements IDisposable

        Private MPosition As New GeoPosition(Of GeoCoordinate)(New GeoCoordinate(Double.NaN, Double.NaN))

        ''' <summary>
        ''' Raised after Start or TryStart, on the caller's synchronization context, as the device does.
        ''' </summary>
        Public Event StatusChanged As EventHandler(Of GeoPositionStatusChangedEventArgs)

        Public Sub New()
            Me.New(GeoPositionAccuracy.Default)
        End Sub

        ''' <summary>The stand-in has one accuracy: the position it is given.</summary>
        Public Sub New(ByVal DesiredAccuracy As GeoPositionAccuracy)
        End Sub

        Public ReadOnly Property Position As GeoPosition(Of GeoCoordinate)
            Get
                Return MPosition
            End Get
        End Property

        Public Sub Start()
            Dim Lat_Lon As String() = (Environment.GetEnvironmentVariable("GEO_POSITION") & "").Split(";"c)
            Dim Lat, Lon As Double
            Dim Status As GeoPositionStatus = GeoPositionStatus.NoData
            If Lat_Lon.Length = 2 AndAlso Double.TryParse(Lat_Lon(0), NumberStyles.Float, CultureInfo.InvariantCulture, Lat) AndAlso Double.TryParse(Lat_Lon(1), NumberStyles.Float, CultureInfo.InvariantCulture, Lon) Then
                MPosition = New GeoPosition(Of GeoCoordinate)(New GeoCoordinate(Lat, Lon))
                Status = GeoPositionStatus.Ready
            End If
            Dim Context As SynchronizationContext = If(SynchronizationContext.Current, New SynchronizationContext())
            Context.Post(Sub(State) RaiseEvent StatusChanged(Me, New GeoPositionStatusChangedEventArgs(Status)), Nothing)
        End Sub

        ''' <summary>The position is read at once, so the timeout is never waited for.</summary>
        Public Function TryStart(ByVal SuppressPermissionPrompt As Boolean, ByVal Timeout As TimeSpan) As Boolean
            Start()
            Return True
        End Function

        ''' <summary>Nothing is held open by the stand-in.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
