''' <summary>
''' Builds seven-byte command frames and sends them to a camera unit over a serial port, with one
''' public method for each command. Every method fills the same layout: byte 0 is always 255, byte 1
''' is camid, bytes 2 and 3 hold a command code fixed for that method, bytes 4 and 5 hold the
''' caller's arguments or zero, and byte 6 is a checksum equal to the sum of bytes 1 to 5 Mod 256.
''' The frame is written to the caller's SerialPort and then shown in the caller's TextBox as
''' dash-separated hex, such as FF-01-00-08-00-20-29. The class keeps no state, so each call stands
''' alone, and it never reads anything back from the port.
''' </summary>
Public Class commptzpd
    ''' <summary>
    ''' All command and data bytes are zero, so the checksum reduces to camid Mod 256; camid 5 gives
    ''' FF-05-00-00-00-00-05. camid must lie in 0–255 to be stored in wr(1), as in every method
    ''' here.
    ''' </summary>
    Public Sub tingzhi(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 0
        wr(4) = 0
        wr(5) = 0
        wr(6) = camid Mod 256
        ' Write runs before the display update, so if the port is not open and Write throws, the
        ' TextBox keeps its previous frame.
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '上后垂直一维
    Public Sub shang(ByVal camid As Integer, vt As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' vt goes into byte 5 while byte 4 stays 0, and the checksum adds vt to camid and the code
        ' 8; camid 1 with vt 32 gives 41 (0x29). vt must be 0–255 to fit its byte.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 8
        wr(4) = 0
        wr(5) = vt
        wr(6) = (camid + vt + 8) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Same frame as shang but with code 16 in byte 3.
    ''' </summary>
    Public Sub xia(ByVal camid As Integer, vt As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 16
        wr(4) = 0
        wr(5) = vt
        wr(6) = (camid + vt + 16) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Here the value vp goes into byte 4 while byte 5 stays 0, the mirror of shang and xia; byte 3
    ''' is 4 here and 2 in you.
    ''' </summary>
    Public Sub zuo(ByVal camid As Integer, vp As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 4
        wr(4) = vp
        wr(5) = 0
        wr(6) = (camid + vp + 4) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    Public Sub you(ByVal camid As Integer, vp As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 2
        wr(4) = vp
        wr(5) = 0
        wr(6) = (camid + vp + 2) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '组合类的转动
    Public Sub czuoshang(ByVal camid As Integer, vp As Integer, vt As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' The combined moves fill both vp (byte 4) and vt (byte 5), so the checksum must add both
        ' values. Each code is the sum of the two single-move codes, here zuo's 4 plus shang's 8 =
        ' 12. For example, camid 1, vp 32 and vt 16 give a checksum of 61.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 12
        wr(4) = vp
        wr(5) = vt
        wr(6) = (camid + vp + vt + 12) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Code 20 is zuo's 4 plus xia's 16.
    ''' </summary>
    Public Sub czuoxia(ByVal camid As Integer, vp As Integer, vt As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 20
        wr(4) = vp
        wr(5) = vt
        wr(6) = (camid + vp + vt + 20) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Code 10 is you's 2 plus shang's 8.
    ''' </summary>
    Public Sub cyoushang(ByVal camid As Integer, vp As Integer, vt As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 10
        wr(4) = vp
        wr(5) = vt
        wr(6) = (camid + vp + vt + 10) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Code 18 is you's 2 plus xia's 16; with camid 200, vp 50 and vt 20 the sum 288 wraps to a
    ''' checksum of 32.
    ''' </summary>
    Public Sub cyouxia(ByVal camid As Integer, vp As Integer, vt As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 18
        wr(4) = vp
        wr(5) = vt
        wr(6) = (camid + vp + vt + 18) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '变倍变焦及光圈
    Public Sub bianjiaojia(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' These lens commands carry no data bytes, so the checksum is camid plus the single
        ' non-zero code byte, here 0x40.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H40
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H40) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Code 0x20 in byte 3; otherwise identical to bianjiaojia.
    ''' </summary>
    Public Sub bianjiaojian(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H20
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H20) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Byte 3 is 0x80, so with camid 200 the sum 328 wraps to a checksum of 72.
    ''' </summary>
    Public Sub jujiaojin(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H80
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H80) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Unlike the preceding lens commands, the code sits in byte 2 and byte 3 is 0; the checksum
    ''' sums the bytes regardless of their position.
    ''' </summary>
    Public Sub jujiaoyuan(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = &H1
        wr(3) = 0
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H1) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Also uses byte 2, with value 0x02 here and 0x04 in guangquanxiao.
    ''' </summary>
    Public Sub guangquanda(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = &H2
        wr(3) = 0
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H2) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    Public Sub guangquanxiao(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = &H4
        wr(3) = 0
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H4) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub

    '调预置位值
    Public Sub diaoyuzhiwei(ByVal camid As Integer, biaohao As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' biaohao is carried in byte 5 and added into the checksum. The three preset methods
        ' differ only in byte 3: 7 here, 3 in shezhiyuzhiwei and 5 in shanchuyuzhiwei. biaohao
        ' must be 0–255.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 7
        wr(4) = 0
        wr(5) = biaohao
        wr(6) = (camid + &H7 + biaohao) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    Public Sub shezhiyuzhiwei(ByVal camid As Integer, biaohao As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 3
        wr(4) = 0
        wr(5) = biaohao
        wr(6) = (camid + &H3 + biaohao) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    Public Sub shanchuyuzhiwei(ByVal camid As Integer, biaohao As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 5
        wr(4) = 0
        wr(5) = biaohao
        wr(6) = (camid + &H5 + biaohao) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '打开或关闭辅助开关
    Public Sub dakaifuzhu(ByVal camid As Integer, kaiguanhao As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' kaiguanhao is carried in byte 5 in the same way as a preset number, with code 9 here and
        ' 0xB in guanbifuzhu.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H9
        wr(4) = 0
        wr(5) = kaiguanhao
        wr(6) = (camid + &H9 + kaiguanhao) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    Public Sub guanbifuzhu(ByVal camid As Integer, kaiguanhao As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &HB
        wr(4) = 0
        wr(5) = kaiguanhao
        wr(6) = (camid + &HB + kaiguanhao) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '查询
    Public Sub cchuizhijiaodu(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' Only sends the query frame, with code 83 (0x53) and zero data bytes; this class never
        ' reads the port, so no reply is captured here.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 83
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + 83) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    Public Sub cshuipingjiaodu(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H51
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + &H51) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '设置定位 DY-60S
    Public Sub shuipingdy60(ByVal camid As Integer, jiaodu As Double, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' The Double is multiplied by 100 and split into a big-endian 16-bit value, with the high
        ' byte in byte 4 and the low byte in byte 5. For example, jiaodu 90 gives 9000, which
        ' splits into high 35 and low 40; with camid 1 the checksum is 1+75+35+40 = 151. The
        ' scaled value must stay within 0–65535 so that both parts fit a byte.
        Dim msg As String
        Dim wr(6) As Byte
        Dim low As Integer
        Dim high As Integer
        high = (jiaodu * 100) \ 256
        low = (jiaodu * 100) Mod 256
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H4B
        wr(4) = high
        wr(5) = low
        wr(6) = (camid + &H4B + high + low) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Uses the same encoding under code 0x4D, except that a negative input is sent as its
    ''' magnitude times 100 plus 32768, which sets the top bit of the high byte. For example, -10
    ''' gives 33768, which splits into high 131 and low 232; with camid 1 the checksum is 441 Mod
    ''' 256 = 185. Positive inputs must stay below 327.68 to keep that bit clear.
    ''' </summary>
    Public Sub chuizhidy60(ByVal camid As Integer, jiaodu As Double, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        Dim low As Integer
        Dim high As Integer

        If (jiaodu >= 0) Then
            high = (jiaodu * 100) \ 256
            low = (jiaodu * 100) Mod 256

        Else
            high = (Math.Abs(jiaodu) * 100 + 32768) \ 256
            low = (Math.Abs(jiaodu) * 100 + 32768) Mod 256

        End If
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H4D
        wr(4) = high
        wr(5) = low
        wr(6) = (camid + &H4D + high + low) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    '设置定位SE-51s
    Public Sub shuipingdy51(ByVal camid As Integer, jiaodu As Double, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' Produces exactly the same bytes as shuipingdy60, with code 0x4B and the same scaling by
        ' 100.
        Dim msg As String
        Dim wr(6) As Byte
        Dim low As Integer
        Dim high As Integer
        high = (jiaodu * 100) \ 256
        low = (jiaodu * 100) Mod 256
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H4B
        wr(4) = high
        wr(5) = low
        wr(6) = (camid + &H4B + high + low) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' A non-negative input is sent as 360 minus itself and a negative one as its magnitude, both
    ''' scaled by 100 with no top-bit marker. So 30 becomes 33000 (high 128, low 232), while -30
    ''' becomes 3000 (high 11, low 184). The input must therefore lie between -655.35 and 360, and
    ''' reassigning jiaodu changes only the local ByVal copy.
    ''' </summary>
    Public Sub chuizhidy51(ByVal camid As Integer, jiaodu As Double, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim low As Integer
        Dim high As Integer
        Dim wr(6) As Byte

        If (jiaodu >= 0) Then
            jiaodu = 360 - jiaodu
            high = (jiaodu * 100) \ 256
            low = (jiaodu * 100) Mod 256
        Else
            jiaodu = Math.Abs(jiaodu)
            high = (jiaodu * 100) \ 256
            low = (jiaodu * 100) Mod 256
        End If
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H4D
        wr(4) = high
        wr(5) = low
        wr(6) = (camid + &H4D + high + low) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub

    '设置定位 VT-200
    Public Sub cjingtoujiaodu(ByVal camid As Integer, comm As System.IO.Ports.SerialPort, tex As TextBox)
        ' Another query frame, with code 85 (0x55) and no data bytes; as with the other queries,
        ' nothing here reads the answer.
        Dim msg As String
        Dim wr(6) As Byte
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = 85
        wr(4) = 0
        wr(5) = 0
        wr(6) = (camid + 85) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Encodes like shuipingdy60 under code 0x4F; negative inputs get no special treatment, so
    ''' jiaodu must lie in 0 to 655.35 for both bytes to fit.
    ''' </summary>
    Public Sub jingtoudy60(ByVal camid As Integer, jiaodu As Double, comm As System.IO.Ports.SerialPort, tex As TextBox)
        Dim msg As String
        Dim wr(6) As Byte
        Dim low As Integer
        Dim high As Integer
        high = (jiaodu * 100) \ 256
        low = (jiaodu * 100) Mod 256
        wr(0) = 255
        wr(1) = camid
        wr(2) = 0
        wr(3) = &H4F
        wr(4) = high
        wr(5) = low
        wr(6) = (camid + &H4F + high + low) Mod 256
        comm.Write(wr, 0, 7)
        msg = BitConverter.ToString(wr)
        tex.Text = msg
    End Sub

End Class
