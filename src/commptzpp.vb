' Builds eight-byte control frames and writes them to a SerialPort, one Sub per command, then
' shows each frame as hex text in a TextBox. Every Sub fills the same layout: start byte &HA0, an
' address from camid, two command bytes, two data bytes, end byte &HAF and an XOR checksum. Only
' the command and data bytes differ between Subs. The class keeps no state, so each call needs an
' open port and the TextBox, and calls may come in any order.
Imports System.IO.Ports

Public Class commptzpp

    Sub tingzhi(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        ' Dim TempBytes(7) gives eight elements, indexes 0 to 7, which matches the count of 8
        ' passed to Write.
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        ' The address byte is camid minus one, so camid must be 1 to 256. Zero or anything above
        ' 256 makes the narrowing to Byte throw OverflowException before anything is written.
        TempBytes(1) = camid - 1
        ' Both command bytes and both data bytes stay zero in tingzhi, so no command bit is set,
        ' unlike every other Sub here.
        TempBytes(2) = &H0
        TempBytes(3) = &H0
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        ' Byte 7 is the XOR of bytes 0 through 6. The fixed start and end bytes fold into &HF
        ' because &HA0 Xor &HAF = &HF, and zero bytes drop out. For camid 3 this gives 2 Xor &HF =
        ' &HD.
        TempBytes(7) = (camid - 1) Xor &HF
        Dim str As String
        ' The frame is written before the TextBox changes, so if Write throws (for example on a
        ' closed port), the old text stays in the box.
        comm.Write(TempBytes, 0, 8)
        ' BitConverter.ToString gives dash-separated uppercase hex pairs. For camid 1 the text is
        ' "A0-00-00-00-00-00-AF-0F".
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    ''' <summary>
    ''' vt goes into byte 5 and into the checksum, and must be 0 to 255 or the Byte assignment
    ''' throws before anything is sent. For camid 1 and vt &amp;H20 the checksum is &amp;H8 Xor
    ''' &amp;H20 Xor &amp;HF = &amp;H27, and the text is "A0-00-00-08-00-20-AF-27".
    ''' </summary>
    Sub shang(ByVal camid As Integer, ByVal vt As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H8
        TempBytes(4) = &H0
        TempBytes(5) = vt
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H8 Xor vt Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub xia(ByVal camid As Integer, ByVal vt As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        ' xia sets &H10 in byte 3 where shang sets &H8. The diagonal Subs below OR these bits with
        ' the zuo and you bits.
        TempBytes(3) = &H10
        TempBytes(4) = &H0
        TempBytes(5) = vt
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H10 Xor vt Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub zuo(ByVal camid As Integer, ByVal vp As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H4
        ' zuo and you put vp in byte 4 and leave byte 5 zero, the opposite of shang and xia. The
        ' checksum still XORs vp in, and the zero byte drops out.
        TempBytes(4) = vp
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H4 Xor vp Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub you(ByVal camid As Integer, ByVal vp As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H2
        TempBytes(4) = vp
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H2 Xor vp Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub
    ''' <summary>
    ''' Byte 3 value &amp;HC is &amp;H4 Or &amp;H8, the zuo bit plus the shang bit, and both vp and
    ''' vt are sent. For camid 2, vp &amp;H10 and vt &amp;H20 the checksum is 1 Xor &amp;HC Xor
    ''' &amp;H20 Xor &amp;H10 Xor &amp;HF = &amp;H32.
    ''' </summary>
    Sub czuoshang(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &HC
        TempBytes(4) = vp
        TempBytes(5) = vt
        TempBytes(6) = &HAF
        ' XOR does not depend on order, so listing vt before vp leaves the checksum unchanged.
        TempBytes(7) = (camid - 1) Xor &HC Xor vt Xor vp Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub czuoxia(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        ' &H14 is &H4 Or &H10, the zuo bit combined with the xia bit.
        TempBytes(3) = &H14
        TempBytes(4) = vp
        TempBytes(5) = vt
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H14 Xor vt Xor vp Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub


    Sub cyoushang(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        ' &HA is &H2 Or &H8, the you bit combined with the shang bit.
        TempBytes(3) = &HA
        TempBytes(4) = vp
        TempBytes(5) = vt
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &HA Xor vt Xor vp Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub cyouxia(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        ' &H12 is &H2 Or &H10, the you bit combined with the xia bit.
        TempBytes(3) = &H12
        TempBytes(4) = vp
        TempBytes(5) = vt
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H12 Xor vt Xor vp Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub


    ''' <summary>
    ''' bianjiaojia and bianjiaojian set &amp;H20 and &amp;H40 in byte 3 with no data bytes. These
    ''' bits lie above the four direction bits, so they never clash with a direction frame.
    ''' </summary>
    Sub bianjiaojia(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H20
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H20 Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub


    Sub bianjiaojian(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H40
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H40 Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub


    ''' <summary>
    ''' This Sub and the next three set one bit in byte 2 (&amp;H2, &amp;H1, &amp;H4, &amp;H8) and
    ''' leave byte 3 and the data bytes zero. The checksum folds that byte-2 value in the same way.
    ''' </summary>
    Sub jujiaojin(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H2
        TempBytes(3) = &H0
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H2 Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub


    Sub jujiaoyuan(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H1
        TempBytes(3) = &H0
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H1 Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub guangquanda(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H4
        TempBytes(3) = &H0
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H4 Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub guangquanxiao(ByVal camid As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H8
        TempBytes(3) = &H0
        TempBytes(4) = &H0
        TempBytes(5) = &H0
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H8 Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    ''' <summary>
    ''' diaoyuzhiwei, shezhiyuzhiwei and shanchuyuzhiwei put biaohao in byte 5 and set byte 3 to
    ''' &amp;H7, &amp;H3 or &amp;H5. These odd values have bit 0 set, which no direction combination
    ''' above uses. biaohao must be 0 to 255.
    ''' </summary>
    Sub diaoyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H7
        TempBytes(4) = &H0
        TempBytes(5) = biaohao
        TempBytes(6) = &HAF
        ' For camid 1 and biaohao 5 this gives 0 Xor 7 Xor 5 Xor &HF = &HD, and the text is
        ' "A0-00-00-07-00-05-AF-0D".
        TempBytes(7) = (camid - 1) Xor &H7 Xor biaohao Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub shezhiyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H3
        TempBytes(4) = &H0
        TempBytes(5) = biaohao
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H3 Xor biaohao Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    Sub shanchuyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H5
        TempBytes(4) = &H0
        TempBytes(5) = biaohao
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H5 Xor biaohao Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

    ''' <summary>
    ''' dakaifuzhu and guanbifuzhu follow the same pattern: kaiguanhao goes in byte 5 and byte 3 is
    ''' &amp;H9 or &amp;HB. kaiguanhao must fit a Byte, just like camid minus one.
    ''' </summary>
    Sub dakaifuzhu(ByVal camid As Integer, ByVal kaiguanhao As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &H9
        TempBytes(4) = &H0
        TempBytes(5) = kaiguanhao
        TempBytes(6) = &HAF
        TempBytes(7) = (camid - 1) Xor &H9 Xor kaiguanhao Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub


    Sub guanbifuzhu(ByVal camid As Integer, ByVal kaiguanhao As Integer, ByVal comm As SerialPort, ByVal tex As TextBox)
        Dim TempBytes(7) As Byte
        TempBytes(0) = &HA0
        TempBytes(1) = camid - 1
        TempBytes(2) = &H0
        TempBytes(3) = &HB
        TempBytes(4) = &H0
        TempBytes(5) = kaiguanhao
        TempBytes(6) = &HAF
        ' For camid 2 and kaiguanhao 1 the checksum is 1 Xor &HB Xor 1 Xor &HF = &H4. The two
        ' equal values cancel, leaving only the command byte and &HF.
        TempBytes(7) = (camid - 1) Xor &HB Xor kaiguanhao Xor &HF
        Dim str As String
        comm.Write(TempBytes, 0, 8)
        str = BitConverter.ToString(TempBytes)
        tex.Text = str
    End Sub

End Class
