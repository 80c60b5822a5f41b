''' <summary>
''' Builds seven-byte camera control frames, sends each one over the Socket the caller passes in,
''' and shows the sent bytes as hyphenated hex in the caller's TextBox. Every frame is 255, the
''' camera address, two command bytes, two data bytes, and a checksum equal to the sum of bytes one
''' to five modulo 256. The class holds no fields, so each call depends only on its arguments. The
''' displayed text has the same hyphenated form that the parsers in otoh split. Positioning methods
''' send angles as hundredths of a degree split into high and low bytes, and the vertical methods
''' use different sign schemes.
''' </summary>
Public Class udpptzpd
    ''' <summary>
    ''' Both command bytes and both data bytes are zero, so the checksum reduces to the address.
    ''' Each assignment into the Byte array throws OverflowException for a value outside 0-255,
    ''' before anything is sent.
    ''' </summary>
    Sub tingzhi(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox)  '停止转动
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 0
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = camid Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    ''' <summary>
    ''' Tilt speed vt goes in the second data byte with command 8. With address 1 and speed 32, the
    ''' frame is FF-01-00-08-00-20-29, since 1 + 8 + 32 = 41.
    ''' </summary>
    Sub shang(ByVal camid As Integer, ByVal vt As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向上转动
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 8
        mingdata(4) = 0
        mingdata(5) = vt
        mingdata(6) = (camid + vt + 8) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    ''' <summary>
    ''' Same layout as shang with command 16, so the checksum adds 16 instead of 8.
    ''' </summary>
    Sub xia(ByVal camid As Integer, ByVal vt As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向下转动
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 16
        mingdata(4) = 0
        mingdata(5) = vt
        mingdata(6) = (camid + vt + 16) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    ''' <summary>
    ''' Pan speed vp goes in the first data byte with command 4. With address 1 and speed 32, the
    ''' frame is FF-01-00-04-20-00-25.
    ''' </summary>
    Sub zuo(ByVal camid As Integer, ByVal vp As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向左转动
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 4
        mingdata(4) = vp
        mingdata(5) = 0
        mingdata(6) = (camid + vp + 4) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    ''' <summary>
    ''' Mirror of zuo with command 2 in place of 4.
    ''' </summary>
    Sub you(ByVal camid As Integer, ByVal vp As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向右转动
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 2
        mingdata(4) = vp
        mingdata(5) = 0
        mingdata(6) = (camid + vp + 2) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    '======================================================二合一指令

    Sub czuoshang(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向左上转动
        ' Command 12 is the up code 8 plus the left code 4, and both speeds are sent. With address
        ' 1, vp 32 and vt 16, the checksum is (1 + 32 + 16 + 12) Mod 256 = 61.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 12
        mingdata(4) = vp
        mingdata(5) = vt
        mingdata(6) = (camid + vp + vt + 12) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub czuoxia(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向左下转动
        ' Command 20 combines down (16) and left (4). With address 255 and both speeds 63, the sum
        ' is 401, which Mod 256 wraps to 145.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 20
        mingdata(4) = vp
        mingdata(5) = vt
        mingdata(6) = (camid + vp + vt + 20) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub cyoushang(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向右上转动
        ' Command 10 combines up (8) and right (2), with both speeds in the data bytes.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 10
        mingdata(4) = vp
        mingdata(5) = vt
        mingdata(6) = (camid + vp + vt + 10) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub cyouxia(ByVal camid As Integer, ByVal vp As Integer, ByVal vt As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '向右下转动
        ' Command 18 combines down (16) and right (2), with both speeds in the data bytes.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 18
        mingdata(4) = vp
        mingdata(5) = vt
        mingdata(6) = (camid + vp + vt + 18) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub bianjiaojia(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '变倍角加
        ' Command 64 with no data, so the checksum is the address plus 64, wrapped: address 200
        ' gives 264 Mod 256 = 8.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 64
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 64) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub bianjiaojian(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '变倍角减
        ' Command 32 with no data; the checksum is the address plus 32.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 32
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 32) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    Sub jujiaojin(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '聚焦近
        ' Command 128 is the top bit of the second command byte. With address 130, the checksum is
        ' (130 + 128) Mod 256 = 2.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 128
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 128) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub jujiaoyuan(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '聚焦远
        ' Unlike the preceding commands, this one sets the first command byte to 1 and leaves the
        ' second at 0. The checksum still sums bytes one to five.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 1
        mingdata(3) = 0
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 1) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub guangquanda(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '光圈大
        ' Uses the first command byte with value 2 and no data.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 2
        mingdata(3) = 0
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 2) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub guangquanxiao(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '光圈小
        ' Uses the first command byte with value 4 and no data.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 4
        mingdata(3) = 0
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 4) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    '**************************************************************************************************
    Sub diaoyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '调用预置位
        ' Command 7 carries the preset number biaohao in the second data byte. Preset 3 at address
        ' 1 gives FF-01-00-07-00-03-0B.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 7
        mingdata(4) = 0
        mingdata(5) = biaohao
        mingdata(6) = (camid + 7 + biaohao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub shezhiyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '设置预置位
        ' Command 3 with the same layout as diaoyuzhiwei, so setting and calling one preset number
        ' differ only in byte three and the checksum.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 3
        mingdata(4) = 0
        mingdata(5) = biaohao
        mingdata(6) = (camid + 3 + biaohao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub shanchuyuzhiwei(ByVal camid As Integer, ByVal biaohao As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '删除预置位
        ' Command 5, again with the preset number in the second data byte.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 5
        mingdata(4) = 0
        mingdata(5) = biaohao
        mingdata(6) = (camid + 5 + biaohao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub
    '*******************************************************************************************
    Sub dakaifuzhu(ByVal camid As Integer, ByVal kaiguanhao As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '打开辅助开关
        ' Command 9 carries the switch number kaiguanhao in the second data byte.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 9
        mingdata(4) = 0
        mingdata(5) = kaiguanhao
        mingdata(6) = (camid + 9 + kaiguanhao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    Sub guanbifuzhu(ByVal camid As Integer, ByVal kaiguanhao As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '关闭辅助开关
        ' Command 11, with the same layout as dakaifuzhu.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 11
        mingdata(4) = 0
        mingdata(5) = kaiguanhao
        mingdata(6) = (camid + 11 + kaiguanhao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub
    '*****************************************************************************************

    Sub cshuipingjiaodu(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '查询水平方位角度
        ' Sends only the request, command 81 (0x51) with empty data; no reply is read here.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 81
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 81) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    Sub cchuizhijiaodu(ByVal camid As Integer, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '查询垂直方位角度
        ' Request with command 83 (0x53) and empty data; nothing is read back here.
        Dim mingdata() As Byte = New Byte(6) {}
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 83
        mingdata(4) = 0
        mingdata(5) = 0
        mingdata(6) = (camid + 83) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    '*****************************************************************************************垂直往下是负数，往上是正数

    Sub shuipingdy(ByVal camid As Integer, ByVal jiaodu As Double, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '水平定位
        Dim hbiao As Integer
        Dim lbiao As Integer
        Dim mingdata() As Byte = New Byte(6) {}
        '编码
        hbiao = (jiaodu * 100) \ 256
        lbiao = (jiaodu * 100) Mod 256

        '*********************************
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 75
        mingdata(4) = hbiao
        mingdata(5) = lbiao
        mingdata(6) = (camid + 75 + hbiao + lbiao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub


    ''' <summary>
    ''' Non-negative angles encode like shuipingdy, but under command 77. A positive angle of 327.68
    ''' degrees or more sets the top bit and so matches the negative form.
    ''' </summary>
    Sub chuizhidy(ByVal camid As Integer, ByVal jiaodu As Double, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '垂直定位
        Dim hbiao As Integer
        Dim lbiao As Integer
        Dim mingdata() As Byte = New Byte(6) {}
        '编码
        If jiaodu >= 0 Then
            hbiao = (jiaodu * 100) \ 256
            lbiao = (jiaodu * 100) Mod 256
        Else
            ' A negative angle sends its magnitude plus 32768 so the top bit marks the sign. For
            ' -10 degrees, 33768 gives high 131 (0x83) and low 232 (0xE8), which otoh.chzjisuan60
            ' decodes back to -10.00. A magnitude of 327.68 degrees or more pushes the high byte
            ' past 255 and throws.
            hbiao = (Math.Abs(jiaodu) * 100 + 32768) \ 256
            lbiao = (Math.Abs(jiaodu) * 100 + 32768) Mod 256
        End If
        '*********************************
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 77
        mingdata(4) = hbiao
        mingdata(5) = lbiao
        mingdata(6) = (camid + 77 + hbiao + lbiao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub

    '*******************************************60
    '*******************************************60
    Sub shuipingdy60(ByVal camid As Integer, ByVal jiaodu As Double, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '水平定位
        ' Same command 75 and unsigned hundredths encoding as shuipingdy.
        Dim hbiao As Integer
        Dim lbiao As Integer
        Dim mingdata() As Byte = New Byte(6) {}
        '编码
        hbiao = (jiaodu * 100) \ 256
        lbiao = (jiaodu * 100) Mod 256

        '*********************************
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 75
        mingdata(4) = hbiao
        mingdata(5) = lbiao
        mingdata(6) = (camid + 75 + hbiao + lbiao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Same command 77 and top-bit sign encoding as chuizhidy.
    ''' </summary>
    Sub chuizhidy60(ByVal camid As Integer, ByVal jiaodu As Double, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '垂直定位
        Dim hbiao As Integer
        Dim lbiao As Integer
        Dim mingdata() As Byte = New Byte(6) {}
        '编码
        If jiaodu >= 0 Then
            hbiao = (jiaodu * 100) \ 256
            lbiao = (jiaodu * 100) Mod 256
        Else
            hbiao = (Math.Abs(jiaodu) * 100 + 32768) \ 256
            lbiao = (Math.Abs(jiaodu) * 100 + 32768) Mod 256
        End If
        '*********************************
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 77
        mingdata(4) = hbiao
        mingdata(5) = lbiao
        mingdata(6) = (camid + 77 + hbiao + lbiao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub
    '**************************************51
    Sub shuipingdy51(ByVal camid As Integer, ByVal jiaodu As Double, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '水平定位
        ' Same command 75 and unsigned hundredths encoding as shuipingdy.
        Dim hbiao As Integer
        Dim lbiao As Integer
        Dim mingdata() As Byte = New Byte(6) {}
        '编码
        hbiao = (jiaodu * 100) \ 256
        lbiao = (jiaodu * 100) Mod 256

        '*********************************
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 75
        mingdata(4) = hbiao
        mingdata(5) = lbiao
        mingdata(6) = (camid + 75 + hbiao + lbiao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub
    ''' <summary>
    ''' Uses a different vertical scheme from chuizhidy. An angle of 0 or above is replaced by 360
    ''' minus it, and a negative angle by its magnitude. Up 10 gives 35000 (high 136, low 184), and
    ''' down 10 gives 1000 (high 3, low 232). otoh.chzjisuan51 maps these back to 10.00 and -10.00.
    ''' </summary>
    Sub chuizhidy51(ByVal camid As Integer, ByVal jiaodu As Double, ByVal comm As System.Net.Sockets.Socket, ByVal tex As System.Windows.Forms.TextBox) '垂直定位
        Dim hbiao As Integer
        Dim lbiao As Integer
        Dim mingdata() As Byte = New Byte(6) {}
        '编码
        If jiaodu >= 0 Then
            ' jiaodu is passed ByVal, so this rewrite stays local. An input of exactly 0 becomes
            ' 36000 hundredths, which chzjisuan51 reads as 0, and an input above 360 goes negative
            ' and throws when stored.
            jiaodu = 360 - jiaodu
        Else
            jiaodu = Math.Abs(jiaodu)
        End If
        hbiao = (jiaodu * 100) \ 256
        lbiao = (jiaodu * 100) Mod 256

        '*********************************
        mingdata(0) = 255
        mingdata(1) = camid
        mingdata(2) = 0
        mingdata(3) = 77
        mingdata(4) = hbiao
        mingdata(5) = lbiao
        mingdata(6) = (camid + 77 + hbiao + lbiao) Mod 256
        comm.Send(mingdata)
        Dim msg As String
        msg = BitConverter.ToString(mingdata)
        tex.Text = msg
    End Sub



End Class
