''' <summary>
''' Stand-in for a pan-tilt head (a device). It plays the head on UDP 127.0.0.1:PORT (PORT from the
''' argument, 6000 when none) and prints each datagram as hex pairs with whether its check byte is
''' right. It keeps, per address, the word of the last Pelco-D positioning frame (4B pan, 4D tilt,
''' 4F lens) and answers the queries 51, 53 and 55 with FF addr 00 59|5B|5D high low check, holding
''' the word last set for that axis (0 before any).
''' </summary>
Module Head
    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 6000)
        Dim udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, port))
        ' Key: address * 256 + positioning command.
        Dim words As New Dictionary(Of Integer, Integer)
        Console.WriteLine("stand-in head on udp 127.0.0.1:" & port)
        Do
            Dim from As IPEndPoint = Nothing
            Dim frame() As Byte = udp.Receive(from)
            Dim verdict As String = Check(frame)
            Console.WriteLine(BitConverter.ToString(frame) & "  " & verdict)
            If verdict <> "Pelco-D, check byte right" Then Continue Do
            Select Case frame(3)
                Case &H4B, &H4D, &H4F
                    words(frame(1) * 256 + frame(3)) = frame(4) * 256 + frame(5)
                Case &H51, &H53, &H55
                    Dim word As Integer
                    words.TryGetValue(frame(1) * 256 + frame(3) - 6, word)
                    Dim reply() As Byte = {&HFF, frame(1), 0, frame(3) + 8, word \ 256, word Mod 256, 0}
                    reply(6) = (CInt(reply(1)) + reply(3) + reply(4) + reply(5)) Mod 256
                    udp.Send(reply, reply.Length, from)
                    Console.WriteLine("  answered " & BitConverter.ToString(reply))
            End Select
        Loop
    End Sub

    ' Pelco-D: FF, 7 bytes, last byte the sum of bytes 1 to 5 mod 256.
    ' Pelco-P: A0 ... AF, 8 bytes, last byte the XOR of bytes 0 to 6.
    Function Check(ByVal frame() As Byte) As String
        Dim sum As Integer = 0
        If frame.Length = 7 AndAlso frame(0) = &HFF Then
            For i As Integer = 1 To 5
                sum += frame(i)
            Next
            Return "Pelco-D, check byte " & If(sum Mod 256 = frame(6), "right", "WRONG")
        ElseIf frame.Length = 8 AndAlso frame(0) = &HA0 AndAlso frame(6) = &HAF Then
            For i As Integer = 0 To 6
                sum = sum Xor frame(i)
            Next
            Return "Pelco-P, check byte " & If(sum = frame(7), "right", "WRONG")
        End If
        Return "not a Pelco-D or Pelco-P frame"
    End Function
End Module
