Imports wclBluetooth

Public Class GATTService
    Public UUID As String
    Public UUIDString As String
    Public Handle As String
    ''' <summary>
    ''' Library service object that GetCharacteristics passes to Client.ReadCharacteristics.
    ''' </summary>
    Public Service As wclGattService
End Class
