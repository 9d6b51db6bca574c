' Holds one record as public auto-properties with no logic: a timestamp, app name and version, two
' integer values, and machine, user, IP and machine ID strings.
Option Explicit On
Option Strict On
Public Class LicenseRegistrationInAppData

    Public Property dateStamp As DateTime
    Public Property app As String
    Public Property appVersion As String
    Public Property licInfo1 As Integer
    Public Property licInfo2 As Integer
    Public Property machineName As String
    Public Property userName As String
    Public Property iPAdrese As String
    Public Property machineID As String

End Class
