Imports wclBluetooth

''' <summary>
''' Pairs a characteristic with its service and keeps its property flags, UUIDs and handles as plain
''' public fields, all set from outside since the class has no constructor.
''' </summary>
Public Class GATTCharacter
    Public Character As wclGattCharacteristic
    Public Service As wclGattService
    Public IsBroadcastable As Boolean
    Public IsReadable As Boolean
    Public IsWritable As Boolean
    Public IsWritableWithoutResponse As Boolean
    Public IsSignedWritable As Boolean
    Public IsNotifiable As Boolean
    Public IsIndicatable As Boolean
    Public HasExtendedProperties As Boolean
    Public UUID As String
    Public UUIDString As String
    Public ServiceHandle As String
    Public Handle As String
    Public ValueHandle As String
End Class
