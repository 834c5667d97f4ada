''' <summary>
''' A device as the search dialog lists it.
''' </summary>
Public Class DeviceVisual
    Inherits Device
End Class
