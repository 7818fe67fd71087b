''' <summary>
''' Carries one air-temperature reading as a single-precision value.
''' </summary>
Public Class clsAirTemperature
    Public Property AirTemperature As Single
End Class
