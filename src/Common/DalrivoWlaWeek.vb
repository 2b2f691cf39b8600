' Weekdays numbered Monday 0 to Sunday 6, unlike System.DayOfWeek, where Sunday is 0.
Namespace Common
''' <summary>
''' 曜日
''' </summary>
Public Enum DalrivoWlaWeek
    Monday = 0

    Tuesday = 1

    Wednesday = 2

    Thursday = 3

    Friday = 4

    Saturday = 5

    Sunday = 6
End Enum
End Namespace
