' Temperature units: Celsius is 0, the default value, and Fahrenheit is 1.
Namespace Common
Public Enum DalrivoWlaTemperatureUnit
    Celsius = 0
    Fahrenheit = 1
End Enum
End Namespace
