''' <summary>
''' Builds fixed 8-byte command frames for an addressed device and writes each one to the socket it
''' is given, then shows the sent bytes as hex in the given text box. Every method uses the same
''' layout: start byte 0xA0, the address byte camid - 1, two command bytes, a first data byte, a
''' second data byte, end byte 0xAF, and a check byte. The methods differ only in the command-byte
''' values and in which data bytes carry a caller value. No state is kept between calls, so the
''' methods can be called in any order.
''' </summary>
Public Class udpptzpp
    Sub tingzhi(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        ' Declaring cmd(7) gives eight elements, indices 0 through 7, which is the whole frame.
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        ' The Integer result is narrowed to Byte, so camid must be 1 to 256. A camid of 0 gives
        ' -1, which throws OverflowException before anything is sent.
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        ' The check byte is the XOR of bytes 1 to 5 with 0x0F. Because 0xA0 Xor 0xAF = 0x0F, this
        ' equals the XOR of bytes 0 through 6. For camid 1, the frame is A0 00 00 00 00 00 AF 0F.
        cmd(7) = ((camid - 1) Xor 0 Xor &HF)
        ' Send takes no endpoint, so the socket must already have a default remote. If Send
        ' throws, the text box keeps its old text, because the display step comes after the send.
        comm.Send(cmd)
        ' BitConverter.ToString writes uppercase hex pairs joined by hyphens, such as
        ' "A0-00-00-00-00-00-AF-0F".
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub shang(ByVal camid As Integer, ByVal vt As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 8
        cmd(4) = 0
        ' vt goes into the second data byte and must be 0 to 255, or the Byte assignment
        ' overflows. For camid 3 and vt &H20, the check byte is 2 Xor 8 Xor &H20 Xor &HF = &H25.
        cmd(5) = vt
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 8 Xor vt Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub xia(ByVal camid As Integer, ByVal vt As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        ' Command byte 3 is &H10 here and 8 in shang. The rest of the frame is built the same way.
        cmd(3) = &H10
        cmd(4) = 0
        cmd(5) = vt
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor &H10 Xor vt Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub zuo(ByVal camid As Integer, ByVal vp As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 4
        ' In zuo and you, the caller value goes into the first data byte and the second stays 0.
        ' In shang and xia it is the other way round.
        cmd(4) = vp
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 4 Xor vp Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub you(ByVal camid As Integer, ByVal vp As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 2
        cmd(4) = vp
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 2 Xor vp Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub czuoshang(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        ' &HC is 8 Or 4, the bits shang and zuo each set alone. Likewise &H14 is &H10 Or 4, &HA is
        ' 8 Or 2, and &H12 is &H10 Or 2. These four methods fill both data bytes at once.
        cmd(3) = &HC
        cmd(4) = vp
        cmd(5) = vt
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor &HC Xor vt Xor vp Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub czuoxia(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = &H14
        cmd(4) = vp
        cmd(5) = vt
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor &H14 Xor vt Xor vp Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub cyoushang(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = &HA
        cmd(4) = vp
        cmd(5) = vt
        cmd(6) = &HAF
        ' XOR is order-independent, so listing vt before vp still gives the same check byte as the
        ' byte order in the frame.
        cmd(7) = ((camid - 1) Xor &HA Xor vt Xor vp Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub cyouxia(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = &H12
        cmd(4) = vp
        cmd(5) = vt
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor &H12 Xor vt Xor vp Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub bianjiaojia(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        ' Only command byte 3 is set, to &H20 here and &H40 in bianjiaojian. Both data bytes stay
        ' 0, so the check byte folds in just the address and &H20.
        cmd(3) = &H20
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor &H20 Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub bianjiaojian(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = &H40
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor &H40 Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub jujiaojin(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        ' These four methods set command byte 2, to 2, 1, 4 or 8, and leave command byte 3 at 0.
        ' That is the only frame position they change.
        cmd(2) = 2
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 2 Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub jujiaoyuan(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 1
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 1 Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub guangquanda(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 4
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 4 Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub guangquanxiao(ByVal camid As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 8
        cmd(3) = 0
        cmd(4) = 0
        cmd(5) = 0
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 8 Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub diaoyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 7
        cmd(4) = 0
        ' biaohao travels in the second data byte, so it must fit 0 to 255. Command byte 3 selects
        ' the operation: 7 here, 3 in shezhiyuzhiwei and 5 in shanchuyuzhiwei.
        cmd(5) = biaohao
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 7 Xor biaohao Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub shezhiyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 3
        cmd(4) = 0
        cmd(5) = biaohao
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 3 Xor biaohao Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub shanchuyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 5
        cmd(4) = 0
        cmd(5) = biaohao
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 5 Xor biaohao Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub dakaifuzhu(ByVal camid As Integer, ByVal kaiguanhao As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = 9
        cmd(4) = 0
        ' kaiguanhao also sits in the second data byte with the same 0 to 255 range. Command byte
        ' 3 is 9 here and &HB in guanbifuzhu.
        cmd(5) = kaiguanhao
        cmd(6) = &HAF
        cmd(7) = ((camid - 1) Xor 9 Xor kaiguanhao Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
    Sub guanbifuzhu(ByVal camid As Integer, ByVal kaiguanhao As Integer, ByVal comm As Net.Sockets.Socket, ByVal tex As TextBox)
        Dim v As String
        Dim cmd(7) As Byte
        cmd(0) = &HA0
        cmd(1) = camid - 1
        cmd(2) = 0
        cmd(3) = &HB
        cmd(4) = 0
        cmd(5) = kaiguanhao
        cmd(6) = &HAF
        ' The check byte follows the same formula, so a kaiguanhao of 4 with camid 1 gives 0 Xor
        ' &HB Xor 4 Xor &HF = 0.
        cmd(7) = ((camid - 1) Xor &HB Xor kaiguanhao Xor &HF)
        comm.Send(cmd)
        v = BitConverter.ToString(cmd)
        tex.Text = v
    End Sub
End Class
