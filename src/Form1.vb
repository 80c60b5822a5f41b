''' <summary>
''' Drives a pan-tilt head over one shared link, either a serial port or a connected UDP socket,
''' using one of the four protocol classes held in ptz. btnLink_Click opens or closes that link.
''' Every command button then goes through Command_Click, which reads the button's Tag as a method
''' name and takes the needed numbers from the text boxes. Send late-binds that method on the class
''' chosen by link type and protocol. Query sends a request, reads whatever reply bytes have arrived
''' and leaves them as hex in returnv, where the decoder functions turn them into the angle shown in
''' the pan, tilt or lens box. Every failure shows in lblStatus instead of escaping.
''' </summary>
Public Class Form1
    ' 打开的链路：SerialPort 或已连接的 UDP Socket，未打开时为 Nothing
    Private link As Object
    ' 行：串口、UDP；列：Pelco-D、Pelco-P
    Private ReadOnly ptz(,) As Object = {{New commptzpd, New commptzpp}, {New udpptzpd, New udpptzpp}}

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Index 0 must be set before any click, because SelectedIndex picks the ptz column in
        ' Send, and model index 0 means the positioning names with no suffix.
        cboProtocol.SelectedIndex = 0
        cboModel.SelectedIndex = 0
    End Sub

    '打开或关闭链路
    Private Sub btnLink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLink.Click
        Try
            ' link is assigned only after Open or Connect succeeds, so a failed open leaves it
            ' Nothing and the button keeps reading 打开.
            If link IsNot Nothing Then
                link.Close()
                link = Nothing
            ElseIf rbCom.Checked Then
                Dim port As New IO.Ports.SerialPort(txtPort.Text, CInt(cboBaud.Text))
                port.Open()
                link = port
            Else
                Dim udp As New Net.Sockets.Socket(Net.Sockets.AddressFamily.InterNetwork, Net.Sockets.SocketType.Dgram, Net.Sockets.ProtocolType.Udp)
                ' A UDP Connect sends nothing; it only fixes the peer that later Send and Receive
                ' calls use.
                udp.Connect(txtHost.Text, CInt(txtUdpPort.Text))
                link = udp
            End If
            btnLink.Text = If(link Is Nothing, "打开", "关闭")
            lblStatus.Text = ""
        Catch ex As Exception
            lblStatus.Text = ex.Message
        End Try
    End Sub

    '每个命令按钮的 Tag 是它调用的方法名
    Private Sub Command_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnZuoShang.Click, btnShang.Click, btnYouShang.Click, btnZuo.Click, btnTingZhi.Click, btnYou.Click, btnZuoXia.Click, btnXia.Click, btnYouXia.Click, btnZoomIn.Click, btnZoomOut.Click, btnFocusNear.Click, btnFocusFar.Click, btnIrisOpen.Click, btnIrisClose.Click, btnPresetCall.Click, btnPresetSet.Click, btnPresetDelete.Click, btnAuxOn.Click, btnAuxOff.Click, btnPanGo.Click, btnPanQuery.Click, btnTiltGo.Click, btnTiltQuery.Click, btnLensGo.Click, btnLensQuery.Click
        Dim name As String = sender.Tag
        ' 通用型号用不带后缀的定位方法；通用按 60 解码，因为两者的帧相同
        Dim model As String = If(cboModel.SelectedIndex = 0, "", cboModel.Text)
        Dim is51 As Boolean = model = "51"
        Try
            Select Case name
                ' Each Case decides which boxes supply the values that follow the address; an
                ' empty or non-numeric box makes CInt or CDbl throw, and the Catch below reports
                ' it.
                Case "shang", "xia"
                    Send(name, CInt(txtVt.Text))
                Case "zuo", "you"
                    Send(name, CInt(txtVp.Text))
                Case "czuoshang", "czuoxia", "cyoushang", "cyouxia"
                    Send(name, CInt(txtVp.Text), CInt(txtVt.Text))
                Case "diaoyuzhiwei", "shezhiyuzhiwei", "shanchuyuzhiwei"
                    Send(name, CInt(txtPreset.Text))
                Case "dakaifuzhu", "guanbifuzhu"
                    Send(name, CInt(txtAux.Text))
                Case "shuipingdy"
                    Send(name & model, CDbl(txtPan.Text))
                Case "chuizhidy"
                    Send(name & model, CDbl(txtTilt.Text))
                Case "jingtoudy60"
                    Send(name, CDbl(txtLens.Text))
                Case "cshuipingjiaodu"
                    Query(name)
                    txtPan.Text = If(is51, shpjisuan51(txtReply), shpjisuan60(txtReply))
                Case "cchuizhijiaodu"
                    Query(name)
                    ' Query leaves the reply in returnv, and the decoder shows it in txtReply and
                    ' returns the angle; for example, FF-01-00-5B-80-E8-C4 decodes to 30 with
                    ' model 51.
                    txtTilt.Text = If(is51, chzjisuan51(txtReply), chzjisuan60(txtReply))
                Case "cjingtoujiaodu"
                    Query(name)
                    txtLens.Text = jtjisuan60(txtReply)
                Case Else
                    Send(name)
            End Select
            lblStatus.Text = ""
        Catch ex As Exception
            lblStatus.Text = ex.Message
        End Try
    End Sub

    '按链路和协议选类，调用 name(地址, values..., 链路, 发送框)
    Private Sub Send(ByVal name As String, ByVal ParamArray values() As Object)
        If link Is Nothing Then Throw New InvalidOperationException("链路未打开")
        ' CInt on an empty address box throws here, before anything is sent.
        Dim args As New List(Of Object) From {CInt(txtCamid.Text)}
        args.AddRange(values)
        args.Add(link)
        args.Add(txtFrame)
        ' Arguments go in the order address, values, link, frame box, so czuoshang with address 1
        ' and speeds 32 and 48 becomes (1, 32, 48, link, txtFrame); CallByName throws when the
        ' chosen class has no method matching that name and count.
        CallByName(ptz(If(TypeOf link Is IO.Ports.SerialPort, 0, 1), cboProtocol.SelectedIndex), name, CallType.Method, args.ToArray())
    End Sub

    '发送查询，等待回复，把收到的字节放进 returnv 供 otoh 的函数解码
    Private Sub Query(ByVal name As String)
        Send(name)
        ' Only bytes that have arrived by the time yanshi(300) returns are read here; a reply that
        ' comes later is left for the next read.
        yanshi(300)
        Dim reply() As Byte
        If TypeOf link Is IO.Ports.SerialPort Then
            reply = New Byte(link.BytesToRead - 1) {}
            If reply.Length > 0 Then link.Read(reply, 0, reply.Length)
        Else
            ' For UDP, Available sizes the buffer and Receive takes the waiting datagram.
            reply = New Byte(link.Available - 1) {}
            If reply.Length > 0 Then link.Receive(reply)
        End If
        ' The bytes become hyphen-separated hex such as FF-01-00-59-1F-40-B9, and no reply gives
        ' an empty string.
        returnv = BitConverter.ToString(reply)
    End Sub
End Class
