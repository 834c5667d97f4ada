Imports wclBluetooth

Public Class Device
    Public BTName As String
    ''' <summary>
    ''' Twelve hex digits as written by discovery, parsed back with Convert.ToInt64 in base 16.
    ''' </summary>
    Public BTAddress As String
    Public BTError As String
    Public DevType As Integer
    Public RSSI As Integer
    Public SelectedDevice As Boolean = False
    Public GATTSet As GATTService
    Public Radio As wclBluetoothRadio
End Class
