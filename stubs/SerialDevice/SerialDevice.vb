' STAND-IN for the ground monitoring device at the other end of the serial line ("Classic").
' Usage: mono SerialDevice.exe <port> <PIN>
' Reads STX ... ETX frames ("LL,key,data,CRC": LL the length of "key,data" plus two, CRC the
' CRC-16/CCITT of everything before it as four hex digits), checks their CRC, answers "Z" with 1 when
' the PIN equals the one it was started with (else 0), and any other function key with "X".
Imports System.IO
Imports System.Text

Module SerialDevice
    Function Crc(ByVal text As String) As Integer
        Dim value As Integer = &HFFFF
        For Each c As Char In text
            value = value Xor (AscW(c) << 8)
            For i As Integer = 1 To 8
                value = If((value And &H8000) <> 0, (value << 1) Xor &H1021, value << 1) And &HFFFF
            Next
        Next
        Return value
    End Function

    Sub Answer(ByVal port As Stream, ByVal body As String, ByVal pin As String)
        Dim crcAt As Integer = body.LastIndexOf(","c) + 1
        If crcAt = 0 OrElse body.Substring(crcAt) <> Crc(body.Substring(0, crcAt)).ToString("X4") Then
            Console.WriteLine("CRC error: " & body)
            Exit Sub
        End If
        Dim fields() As String = body.Split(","c)
        Dim reply As String = If(fields(1) = "Z", "Z," & If(fields.Length > 2 AndAlso fields(2) = pin, "1", "0"), "X")
        reply = (reply.Length + 2).ToString("00") & "," & reply & ","
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(Chr(2) & reply & Crc(reply).ToString("X4") & Chr(3))
        port.Write(bytes, 0, bytes.Length)
        port.Flush()
        Console.WriteLine(body & " -> " & reply)
    End Sub

    Sub Main(ByVal args() As String)
        Using port As New FileStream(args(0), FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Dim frame As New StringBuilder
            Dim inFrame As Boolean = False
            Do
                Dim b As Integer = port.ReadByte()
                Select Case b
                    Case -1
                        Exit Do
                    Case 2
                        frame.Clear()
                        inFrame = True
                    Case 3
                        If inFrame Then Answer(port, frame.ToString, args(1))
                        inFrame = False
                    Case Else
                        If inFrame Then frame.Append(ChrW(b))
                End Select
            Loop
        End Using
    End Sub
End Module
