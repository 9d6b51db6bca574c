''' <summary>
''' Public auto-property record with no logic that pairs an integer LauksID and a string Vertiba
''' with a timestamp, app, version, machine, user and two integers.
''' </summary>
Public Class StaticData

    Public Property DateStamp As DateTime
    Public Property App As String
    Public Property AppVersion As String
    Public Property LauksID As Integer
    Public Property Vertiba As String
    Public Property MachineName As String
    Public Property UserName As String
    Public Property LicInfo1 As Integer
    Public Property LicInfo2 As Integer
    Public Property MachineID As String

End Class
