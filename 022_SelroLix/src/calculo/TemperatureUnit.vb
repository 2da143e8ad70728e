' Temperature unit choices; Celsius is 0, Fahrenheit 1 and Kelvins 2.
Namespace calculo
Public Enum TemperatureUnit
    Celsius
    Fahrenheit
    Kelvins
End Enum
End Namespace
