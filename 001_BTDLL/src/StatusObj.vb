''' <summary>
''' Holds a bitmap, a Boolean, an integer and a text together as one status.
''' </summary>
Public Class StatusObj
    Public pic As Bitmap
    Public statusCon As Boolean
    Public statusInt As Integer
    Public statusText As String
End Class
