''' <summary>
''' One event record: a time, an address, event, parameter, value and integer type.
''' </summary>
Public Class BTEvent
    Public TimeStamp As DateTime
    Public Address As Int64
    Public [Event] As String
    Public Param As String
    Public Value As String
    Public EventType As Integer
End Class
