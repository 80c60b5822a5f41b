<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpLink = New System.Windows.Forms.GroupBox()
        Me.rbCom = New System.Windows.Forms.RadioButton()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.rbUdp = New System.Windows.Forms.RadioButton()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.lblUdpPort = New System.Windows.Forms.Label()
        Me.txtUdpPort = New System.Windows.Forms.TextBox()
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.cboProtocol = New System.Windows.Forms.ComboBox()
        Me.btnLink = New System.Windows.Forms.Button()
        Me.lblCamid = New System.Windows.Forms.Label()
        Me.txtCamid = New System.Windows.Forms.TextBox()
        Me.lblVp = New System.Windows.Forms.Label()
        Me.txtVp = New System.Windows.Forms.TextBox()
        Me.lblVt = New System.Windows.Forms.Label()
        Me.txtVt = New System.Windows.Forms.TextBox()
        Me.grpMove = New System.Windows.Forms.GroupBox()
        Me.btnZuoShang = New System.Windows.Forms.Button()
        Me.btnShang = New System.Windows.Forms.Button()
        Me.btnYouShang = New System.Windows.Forms.Button()
        Me.btnZuo = New System.Windows.Forms.Button()
        Me.btnTingZhi = New System.Windows.Forms.Button()
        Me.btnYou = New System.Windows.Forms.Button()
        Me.btnZuoXia = New System.Windows.Forms.Button()
        Me.btnXia = New System.Windows.Forms.Button()
        Me.btnYouXia = New System.Windows.Forms.Button()
        Me.grpLens = New System.Windows.Forms.GroupBox()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.btnFocusNear = New System.Windows.Forms.Button()
        Me.btnFocusFar = New System.Windows.Forms.Button()
        Me.btnIrisOpen = New System.Windows.Forms.Button()
        Me.btnIrisClose = New System.Windows.Forms.Button()
        Me.grpPreset = New System.Windows.Forms.GroupBox()
        Me.txtPreset = New System.Windows.Forms.TextBox()
        Me.btnPresetCall = New System.Windows.Forms.Button()
        Me.btnPresetSet = New System.Windows.Forms.Button()
        Me.btnPresetDelete = New System.Windows.Forms.Button()
        Me.grpAux = New System.Windows.Forms.GroupBox()
        Me.txtAux = New System.Windows.Forms.TextBox()
        Me.btnAuxOn = New System.Windows.Forms.Button()
        Me.btnAuxOff = New System.Windows.Forms.Button()
        Me.grpAngle = New System.Windows.Forms.GroupBox()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.cboModel = New System.Windows.Forms.ComboBox()
        Me.lblPan = New System.Windows.Forms.Label()
        Me.txtPan = New System.Windows.Forms.TextBox()
        Me.btnPanGo = New System.Windows.Forms.Button()
        Me.btnPanQuery = New System.Windows.Forms.Button()
        Me.lblTilt = New System.Windows.Forms.Label()
        Me.txtTilt = New System.Windows.Forms.TextBox()
        Me.btnTiltGo = New System.Windows.Forms.Button()
        Me.btnTiltQuery = New System.Windows.Forms.Button()
        Me.lblLens = New System.Windows.Forms.Label()
        Me.txtLens = New System.Windows.Forms.TextBox()
        Me.btnLensGo = New System.Windows.Forms.Button()
        Me.btnLensQuery = New System.Windows.Forms.Button()
        Me.lblFrame = New System.Windows.Forms.Label()
        Me.txtFrame = New System.Windows.Forms.TextBox()
        Me.lblReply = New System.Windows.Forms.Label()
        Me.txtReply = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.grpLink.SuspendLayout()
        Me.grpMove.SuspendLayout()
        Me.grpLens.SuspendLayout()
        Me.grpPreset.SuspendLayout()
        Me.grpAux.SuspendLayout()
        Me.grpAngle.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLink
        '
        Me.grpLink.Controls.Add(Me.rbCom)
        Me.grpLink.Controls.Add(Me.lblPort)
        Me.grpLink.Controls.Add(Me.txtPort)
        Me.grpLink.Controls.Add(Me.lblBaud)
        Me.grpLink.Controls.Add(Me.cboBaud)
        Me.grpLink.Controls.Add(Me.rbUdp)
        Me.grpLink.Controls.Add(Me.lblHost)
        Me.grpLink.Controls.Add(Me.txtHost)
        Me.grpLink.Controls.Add(Me.lblUdpPort)
        Me.grpLink.Controls.Add(Me.txtUdpPort)
        Me.grpLink.Controls.Add(Me.lblProtocol)
        Me.grpLink.Controls.Add(Me.cboProtocol)
        Me.grpLink.Controls.Add(Me.btnLink)
        Me.grpLink.Location = New System.Drawing.Point(12, 12)
        Me.grpLink.Name = "grpLink"
        Me.grpLink.Size = New System.Drawing.Size(636, 84)
        Me.grpLink.Text = "链路"
        '
        'rbCom
        '
        Me.rbCom.Checked = True
        Me.rbCom.Location = New System.Drawing.Point(12, 22)
        Me.rbCom.Name = "rbCom"
        Me.rbCom.Size = New System.Drawing.Size(60, 20)
        Me.rbCom.Text = "串口"
        '
        'lblPort
        '
        Me.lblPort.Location = New System.Drawing.Point(80, 25)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(36, 16)
        Me.lblPort.Text = "端口"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(120, 21)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(90, 21)
        Me.txtPort.Text = "COM1"
        '
        'lblBaud
        '
        Me.lblBaud.Location = New System.Drawing.Point(225, 25)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(50, 16)
        Me.lblBaud.Text = "波特率"
        '
        'cboBaud
        '
        Me.cboBaud.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.cboBaud.Location = New System.Drawing.Point(280, 21)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(90, 21)
        Me.cboBaud.Text = "9600"
        '
        'rbUdp
        '
        Me.rbUdp.Location = New System.Drawing.Point(12, 52)
        Me.rbUdp.Name = "rbUdp"
        Me.rbUdp.Size = New System.Drawing.Size(60, 20)
        Me.rbUdp.Text = "UDP"
        '
        'lblHost
        '
        Me.lblHost.Location = New System.Drawing.Point(80, 55)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Size = New System.Drawing.Size(36, 16)
        Me.lblHost.Text = "地址"
        '
        'txtHost
        '
        Me.txtHost.Location = New System.Drawing.Point(120, 51)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(90, 21)
        Me.txtHost.Text = "127.0.0.1"
        '
        'lblUdpPort
        '
        Me.lblUdpPort.Location = New System.Drawing.Point(225, 55)
        Me.lblUdpPort.Name = "lblUdpPort"
        Me.lblUdpPort.Size = New System.Drawing.Size(50, 16)
        Me.lblUdpPort.Text = "端口"
        '
        'txtUdpPort
        '
        Me.txtUdpPort.Location = New System.Drawing.Point(280, 51)
        Me.txtUdpPort.Name = "txtUdpPort"
        Me.txtUdpPort.Size = New System.Drawing.Size(90, 21)
        Me.txtUdpPort.Text = "6000"
        '
        'lblProtocol
        '
        Me.lblProtocol.Location = New System.Drawing.Point(390, 25)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(36, 16)
        Me.lblProtocol.Text = "协议"
        '
        'cboProtocol
        '
        Me.cboProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProtocol.Items.AddRange(New Object() {"Pelco-D", "Pelco-P"})
        Me.cboProtocol.Location = New System.Drawing.Point(430, 21)
        Me.cboProtocol.Name = "cboProtocol"
        Me.cboProtocol.Size = New System.Drawing.Size(90, 21)
        '
        'btnLink
        '
        Me.btnLink.Location = New System.Drawing.Point(430, 49)
        Me.btnLink.Name = "btnLink"
        Me.btnLink.Size = New System.Drawing.Size(90, 26)
        Me.btnLink.Text = "打开"
        '
        'lblCamid
        '
        Me.lblCamid.Location = New System.Drawing.Point(12, 110)
        Me.lblCamid.Name = "lblCamid"
        Me.lblCamid.Size = New System.Drawing.Size(36, 16)
        Me.lblCamid.Text = "地址"
        '
        'txtCamid
        '
        Me.txtCamid.Location = New System.Drawing.Point(50, 106)
        Me.txtCamid.Name = "txtCamid"
        Me.txtCamid.Size = New System.Drawing.Size(50, 21)
        Me.txtCamid.Text = "1"
        '
        'lblVp
        '
        Me.lblVp.Location = New System.Drawing.Point(120, 110)
        Me.lblVp.Name = "lblVp"
        Me.lblVp.Size = New System.Drawing.Size(60, 16)
        Me.lblVp.Text = "水平速度"
        '
        'txtVp
        '
        Me.txtVp.Location = New System.Drawing.Point(180, 106)
        Me.txtVp.Name = "txtVp"
        Me.txtVp.Size = New System.Drawing.Size(50, 21)
        Me.txtVp.Text = "32"
        '
        'lblVt
        '
        Me.lblVt.Location = New System.Drawing.Point(250, 110)
        Me.lblVt.Name = "lblVt"
        Me.lblVt.Size = New System.Drawing.Size(60, 16)
        Me.lblVt.Text = "垂直速度"
        '
        'txtVt
        '
        Me.txtVt.Location = New System.Drawing.Point(310, 106)
        Me.txtVt.Name = "txtVt"
        Me.txtVt.Size = New System.Drawing.Size(50, 21)
        Me.txtVt.Text = "32"
        '
        'grpMove
        '
        Me.grpMove.Controls.Add(Me.btnZuoShang)
        Me.grpMove.Controls.Add(Me.btnShang)
        Me.grpMove.Controls.Add(Me.btnYouShang)
        Me.grpMove.Controls.Add(Me.btnZuo)
        Me.grpMove.Controls.Add(Me.btnTingZhi)
        Me.grpMove.Controls.Add(Me.btnYou)
        Me.grpMove.Controls.Add(Me.btnZuoXia)
        Me.grpMove.Controls.Add(Me.btnXia)
        Me.grpMove.Controls.Add(Me.btnYouXia)
        Me.grpMove.Location = New System.Drawing.Point(12, 138)
        Me.grpMove.Name = "grpMove"
        Me.grpMove.Size = New System.Drawing.Size(216, 124)
        Me.grpMove.Text = "云台"
        '
        'btnZuoShang
        '
        Me.btnZuoShang.Location = New System.Drawing.Point(10, 22)
        Me.btnZuoShang.Name = "btnZuoShang"
        Me.btnZuoShang.Size = New System.Drawing.Size(64, 28)
        Me.btnZuoShang.Tag = "czuoshang"
        Me.btnZuoShang.Text = "左上"
        '
        'btnShang
        '
        Me.btnShang.Location = New System.Drawing.Point(76, 22)
        Me.btnShang.Name = "btnShang"
        Me.btnShang.Size = New System.Drawing.Size(64, 28)
        Me.btnShang.Tag = "shang"
        Me.btnShang.Text = "上"
        '
        'btnYouShang
        '
        Me.btnYouShang.Location = New System.Drawing.Point(142, 22)
        Me.btnYouShang.Name = "btnYouShang"
        Me.btnYouShang.Size = New System.Drawing.Size(64, 28)
        Me.btnYouShang.Tag = "cyoushang"
        Me.btnYouShang.Text = "右上"
        '
        'btnZuo
        '
        Me.btnZuo.Location = New System.Drawing.Point(10, 54)
        Me.btnZuo.Name = "btnZuo"
        Me.btnZuo.Size = New System.Drawing.Size(64, 28)
        Me.btnZuo.Tag = "zuo"
        Me.btnZuo.Text = "左"
        '
        'btnTingZhi
        '
        Me.btnTingZhi.Location = New System.Drawing.Point(76, 54)
        Me.btnTingZhi.Name = "btnTingZhi"
        Me.btnTingZhi.Size = New System.Drawing.Size(64, 28)
        Me.btnTingZhi.Tag = "tingzhi"
        Me.btnTingZhi.Text = "停止"
        '
        'btnYou
        '
        Me.btnYou.Location = New System.Drawing.Point(142, 54)
        Me.btnYou.Name = "btnYou"
        Me.btnYou.Size = New System.Drawing.Size(64, 28)
        Me.btnYou.Tag = "you"
        Me.btnYou.Text = "右"
        '
        'btnZuoXia
        '
        Me.btnZuoXia.Location = New System.Drawing.Point(10, 86)
        Me.btnZuoXia.Name = "btnZuoXia"
        Me.btnZuoXia.Size = New System.Drawing.Size(64, 28)
        Me.btnZuoXia.Tag = "czuoxia"
        Me.btnZuoXia.Text = "左下"
        '
        'btnXia
        '
        Me.btnXia.Location = New System.Drawing.Point(76, 86)
        Me.btnXia.Name = "btnXia"
        Me.btnXia.Size = New System.Drawing.Size(64, 28)
        Me.btnXia.Tag = "xia"
        Me.btnXia.Text = "下"
        '
        'btnYouXia
        '
        Me.btnYouXia.Location = New System.Drawing.Point(142, 86)
        Me.btnYouXia.Name = "btnYouXia"
        Me.btnYouXia.Size = New System.Drawing.Size(64, 28)
        Me.btnYouXia.Tag = "cyouxia"
        Me.btnYouXia.Text = "右下"
        '
        'grpLens
        '
        Me.grpLens.Controls.Add(Me.btnZoomIn)
        Me.grpLens.Controls.Add(Me.btnZoomOut)
        Me.grpLens.Controls.Add(Me.btnFocusNear)
        Me.grpLens.Controls.Add(Me.btnFocusFar)
        Me.grpLens.Controls.Add(Me.btnIrisOpen)
        Me.grpLens.Controls.Add(Me.btnIrisClose)
        Me.grpLens.Location = New System.Drawing.Point(240, 138)
        Me.grpLens.Name = "grpLens"
        Me.grpLens.Size = New System.Drawing.Size(200, 124)
        Me.grpLens.Text = "镜头"
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Location = New System.Drawing.Point(10, 22)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(85, 28)
        Me.btnZoomIn.Tag = "bianjiaojia"
        Me.btnZoomIn.Text = "变倍+"
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Location = New System.Drawing.Point(100, 22)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(85, 28)
        Me.btnZoomOut.Tag = "bianjiaojian"
        Me.btnZoomOut.Text = "变倍-"
        '
        'btnFocusNear
        '
        Me.btnFocusNear.Location = New System.Drawing.Point(10, 54)
        Me.btnFocusNear.Name = "btnFocusNear"
        Me.btnFocusNear.Size = New System.Drawing.Size(85, 28)
        Me.btnFocusNear.Tag = "jujiaojin"
        Me.btnFocusNear.Text = "聚焦近"
        '
        'btnFocusFar
        '
        Me.btnFocusFar.Location = New System.Drawing.Point(100, 54)
        Me.btnFocusFar.Name = "btnFocusFar"
        Me.btnFocusFar.Size = New System.Drawing.Size(85, 28)
        Me.btnFocusFar.Tag = "jujiaoyuan"
        Me.btnFocusFar.Text = "聚焦远"
        '
        'btnIrisOpen
        '
        Me.btnIrisOpen.Location = New System.Drawing.Point(10, 86)
        Me.btnIrisOpen.Name = "btnIrisOpen"
        Me.btnIrisOpen.Size = New System.Drawing.Size(85, 28)
        Me.btnIrisOpen.Tag = "guangquanda"
        Me.btnIrisOpen.Text = "光圈大"
        '
        'btnIrisClose
        '
        Me.btnIrisClose.Location = New System.Drawing.Point(100, 86)
        Me.btnIrisClose.Name = "btnIrisClose"
        Me.btnIrisClose.Size = New System.Drawing.Size(85, 28)
        Me.btnIrisClose.Tag = "guangquanxiao"
        Me.btnIrisClose.Text = "光圈小"
        '
        'grpPreset
        '
        Me.grpPreset.Controls.Add(Me.txtPreset)
        Me.grpPreset.Controls.Add(Me.btnPresetCall)
        Me.grpPreset.Controls.Add(Me.btnPresetSet)
        Me.grpPreset.Controls.Add(Me.btnPresetDelete)
        Me.grpPreset.Location = New System.Drawing.Point(452, 138)
        Me.grpPreset.Name = "grpPreset"
        Me.grpPreset.Size = New System.Drawing.Size(196, 58)
        Me.grpPreset.Text = "预置位"
        '
        'txtPreset
        '
        Me.txtPreset.Location = New System.Drawing.Point(10, 23)
        Me.txtPreset.Name = "txtPreset"
        Me.txtPreset.Size = New System.Drawing.Size(40, 21)
        Me.txtPreset.Text = "1"
        '
        'btnPresetCall
        '
        Me.btnPresetCall.Location = New System.Drawing.Point(56, 20)
        Me.btnPresetCall.Name = "btnPresetCall"
        Me.btnPresetCall.Size = New System.Drawing.Size(44, 26)
        Me.btnPresetCall.Tag = "diaoyuzhiwei"
        Me.btnPresetCall.Text = "调用"
        '
        'btnPresetSet
        '
        Me.btnPresetSet.Location = New System.Drawing.Point(102, 20)
        Me.btnPresetSet.Name = "btnPresetSet"
        Me.btnPresetSet.Size = New System.Drawing.Size(44, 26)
        Me.btnPresetSet.Tag = "shezhiyuzhiwei"
        Me.btnPresetSet.Text = "设置"
        '
        'btnPresetDelete
        '
        Me.btnPresetDelete.Location = New System.Drawing.Point(148, 20)
        Me.btnPresetDelete.Name = "btnPresetDelete"
        Me.btnPresetDelete.Size = New System.Drawing.Size(44, 26)
        Me.btnPresetDelete.Tag = "shanchuyuzhiwei"
        Me.btnPresetDelete.Text = "删除"
        '
        'grpAux
        '
        Me.grpAux.Controls.Add(Me.txtAux)
        Me.grpAux.Controls.Add(Me.btnAuxOn)
        Me.grpAux.Controls.Add(Me.btnAuxOff)
        Me.grpAux.Location = New System.Drawing.Point(452, 204)
        Me.grpAux.Name = "grpAux"
        Me.grpAux.Size = New System.Drawing.Size(196, 58)
        Me.grpAux.Text = "辅助开关"
        '
        'txtAux
        '
        Me.txtAux.Location = New System.Drawing.Point(10, 23)
        Me.txtAux.Name = "txtAux"
        Me.txtAux.Size = New System.Drawing.Size(40, 21)
        Me.txtAux.Text = "1"
        '
        'btnAuxOn
        '
        Me.btnAuxOn.Location = New System.Drawing.Point(56, 20)
        Me.btnAuxOn.Name = "btnAuxOn"
        Me.btnAuxOn.Size = New System.Drawing.Size(44, 26)
        Me.btnAuxOn.Tag = "dakaifuzhu"
        Me.btnAuxOn.Text = "打开"
        '
        'btnAuxOff
        '
        Me.btnAuxOff.Location = New System.Drawing.Point(102, 20)
        Me.btnAuxOff.Name = "btnAuxOff"
        Me.btnAuxOff.Size = New System.Drawing.Size(44, 26)
        Me.btnAuxOff.Tag = "guanbifuzhu"
        Me.btnAuxOff.Text = "关闭"
        '
        'grpAngle
        '
        Me.grpAngle.Controls.Add(Me.lblModel)
        Me.grpAngle.Controls.Add(Me.cboModel)
        Me.grpAngle.Controls.Add(Me.lblPan)
        Me.grpAngle.Controls.Add(Me.txtPan)
        Me.grpAngle.Controls.Add(Me.btnPanGo)
        Me.grpAngle.Controls.Add(Me.btnPanQuery)
        Me.grpAngle.Controls.Add(Me.lblTilt)
        Me.grpAngle.Controls.Add(Me.txtTilt)
        Me.grpAngle.Controls.Add(Me.btnTiltGo)
        Me.grpAngle.Controls.Add(Me.btnTiltQuery)
        Me.grpAngle.Controls.Add(Me.lblLens)
        Me.grpAngle.Controls.Add(Me.txtLens)
        Me.grpAngle.Controls.Add(Me.btnLensGo)
        Me.grpAngle.Controls.Add(Me.btnLensQuery)
        Me.grpAngle.Location = New System.Drawing.Point(12, 272)
        Me.grpAngle.Name = "grpAngle"
        Me.grpAngle.Size = New System.Drawing.Size(636, 120)
        Me.grpAngle.Text = "角度 (Pelco-D)"
        '
        'lblModel
        '
        Me.lblModel.Location = New System.Drawing.Point(10, 25)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(36, 16)
        Me.lblModel.Text = "型号"
        '
        'cboModel
        '
        Me.cboModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModel.Items.AddRange(New Object() {"通用", "60", "51"})
        Me.cboModel.Location = New System.Drawing.Point(50, 21)
        Me.cboModel.Name = "cboModel"
        Me.cboModel.Size = New System.Drawing.Size(80, 21)
        '
        'lblPan
        '
        Me.lblPan.Location = New System.Drawing.Point(150, 24)
        Me.lblPan.Name = "lblPan"
        Me.lblPan.Size = New System.Drawing.Size(36, 16)
        Me.lblPan.Text = "水平"
        '
        'txtPan
        '
        Me.txtPan.Location = New System.Drawing.Point(190, 21)
        Me.txtPan.Name = "txtPan"
        Me.txtPan.Size = New System.Drawing.Size(80, 21)
        Me.txtPan.Text = "0"
        '
        'btnPanGo
        '
        Me.btnPanGo.Location = New System.Drawing.Point(280, 19)
        Me.btnPanGo.Name = "btnPanGo"
        Me.btnPanGo.Size = New System.Drawing.Size(60, 26)
        Me.btnPanGo.Tag = "shuipingdy"
        Me.btnPanGo.Text = "定位"
        '
        'btnPanQuery
        '
        Me.btnPanQuery.Location = New System.Drawing.Point(346, 19)
        Me.btnPanQuery.Name = "btnPanQuery"
        Me.btnPanQuery.Size = New System.Drawing.Size(60, 26)
        Me.btnPanQuery.Tag = "cshuipingjiaodu"
        Me.btnPanQuery.Text = "查询"
        '
        'lblTilt
        '
        Me.lblTilt.Location = New System.Drawing.Point(150, 56)
        Me.lblTilt.Name = "lblTilt"
        Me.lblTilt.Size = New System.Drawing.Size(36, 16)
        Me.lblTilt.Text = "垂直"
        '
        'txtTilt
        '
        Me.txtTilt.Location = New System.Drawing.Point(190, 53)
        Me.txtTilt.Name = "txtTilt"
        Me.txtTilt.Size = New System.Drawing.Size(80, 21)
        Me.txtTilt.Text = "0"
        '
        'btnTiltGo
        '
        Me.btnTiltGo.Location = New System.Drawing.Point(280, 51)
        Me.btnTiltGo.Name = "btnTiltGo"
        Me.btnTiltGo.Size = New System.Drawing.Size(60, 26)
        Me.btnTiltGo.Tag = "chuizhidy"
        Me.btnTiltGo.Text = "定位"
        '
        'btnTiltQuery
        '
        Me.btnTiltQuery.Location = New System.Drawing.Point(346, 51)
        Me.btnTiltQuery.Name = "btnTiltQuery"
        Me.btnTiltQuery.Size = New System.Drawing.Size(60, 26)
        Me.btnTiltQuery.Tag = "cchuizhijiaodu"
        Me.btnTiltQuery.Text = "查询"
        '
        'lblLens
        '
        Me.lblLens.Location = New System.Drawing.Point(150, 88)
        Me.lblLens.Name = "lblLens"
        Me.lblLens.Size = New System.Drawing.Size(36, 16)
        Me.lblLens.Text = "镜头"
        '
        'txtLens
        '
        Me.txtLens.Location = New System.Drawing.Point(190, 85)
        Me.txtLens.Name = "txtLens"
        Me.txtLens.Size = New System.Drawing.Size(80, 21)
        Me.txtLens.Text = "0"
        '
        'btnLensGo
        '
        Me.btnLensGo.Location = New System.Drawing.Point(280, 83)
        Me.btnLensGo.Name = "btnLensGo"
        Me.btnLensGo.Size = New System.Drawing.Size(60, 26)
        Me.btnLensGo.Tag = "jingtoudy60"
        Me.btnLensGo.Text = "定位"
        '
        'btnLensQuery
        '
        Me.btnLensQuery.Location = New System.Drawing.Point(346, 83)
        Me.btnLensQuery.Name = "btnLensQuery"
        Me.btnLensQuery.Size = New System.Drawing.Size(60, 26)
        Me.btnLensQuery.Tag = "cjingtoujiaodu"
        Me.btnLensQuery.Text = "查询"
        '
        'lblFrame
        '
        Me.lblFrame.Location = New System.Drawing.Point(12, 406)
        Me.lblFrame.Name = "lblFrame"
        Me.lblFrame.Size = New System.Drawing.Size(40, 16)
        Me.lblFrame.Text = "发送"
        '
        'txtFrame
        '
        Me.txtFrame.ReadOnly = True
        Me.txtFrame.Location = New System.Drawing.Point(60, 402)
        Me.txtFrame.Name = "txtFrame"
        Me.txtFrame.Size = New System.Drawing.Size(588, 21)
        '
        'lblReply
        '
        Me.lblReply.Location = New System.Drawing.Point(12, 436)
        Me.lblReply.Name = "lblReply"
        Me.lblReply.Size = New System.Drawing.Size(40, 16)
        Me.lblReply.Text = "回复"
        '
        'txtReply
        '
        Me.txtReply.ReadOnly = True
        Me.txtReply.Location = New System.Drawing.Point(60, 432)
        Me.txtReply.Name = "txtReply"
        Me.txtReply.Size = New System.Drawing.Size(588, 21)
        '
        'lblStatus
        '
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(12, 466)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(636, 16)
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(660, 492)
        Me.Controls.Add(Me.grpLink)
        Me.Controls.Add(Me.lblCamid)
        Me.Controls.Add(Me.txtCamid)
        Me.Controls.Add(Me.lblVp)
        Me.Controls.Add(Me.txtVp)
        Me.Controls.Add(Me.lblVt)
        Me.Controls.Add(Me.txtVt)
        Me.Controls.Add(Me.grpMove)
        Me.Controls.Add(Me.grpLens)
        Me.Controls.Add(Me.grpPreset)
        Me.Controls.Add(Me.grpAux)
        Me.Controls.Add(Me.grpAngle)
        Me.Controls.Add(Me.lblFrame)
        Me.Controls.Add(Me.txtFrame)
        Me.Controls.Add(Me.lblReply)
        Me.Controls.Add(Me.txtReply)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "云台控制"
        Me.grpLink.ResumeLayout(False)
        Me.grpLink.PerformLayout()
        Me.grpMove.ResumeLayout(False)
        Me.grpMove.PerformLayout()
        Me.grpLens.ResumeLayout(False)
        Me.grpLens.PerformLayout()
        Me.grpPreset.ResumeLayout(False)
        Me.grpPreset.PerformLayout()
        Me.grpAux.ResumeLayout(False)
        Me.grpAux.PerformLayout()
        Me.grpAngle.ResumeLayout(False)
        Me.grpAngle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpLink As System.Windows.Forms.GroupBox
    Friend WithEvents rbCom As System.Windows.Forms.RadioButton
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents rbUdp As System.Windows.Forms.RadioButton
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents lblUdpPort As System.Windows.Forms.Label
    Friend WithEvents txtUdpPort As System.Windows.Forms.TextBox
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents cboProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents btnLink As System.Windows.Forms.Button
    Friend WithEvents lblCamid As System.Windows.Forms.Label
    Friend WithEvents txtCamid As System.Windows.Forms.TextBox
    Friend WithEvents lblVp As System.Windows.Forms.Label
    Friend WithEvents txtVp As System.Windows.Forms.TextBox
    Friend WithEvents lblVt As System.Windows.Forms.Label
    Friend WithEvents txtVt As System.Windows.Forms.TextBox
    Friend WithEvents grpMove As System.Windows.Forms.GroupBox
    Friend WithEvents btnZuoShang As System.Windows.Forms.Button
    Friend WithEvents btnShang As System.Windows.Forms.Button
    Friend WithEvents btnYouShang As System.Windows.Forms.Button
    Friend WithEvents btnZuo As System.Windows.Forms.Button
    Friend WithEvents btnTingZhi As System.Windows.Forms.Button
    Friend WithEvents btnYou As System.Windows.Forms.Button
    Friend WithEvents btnZuoXia As System.Windows.Forms.Button
    Friend WithEvents btnXia As System.Windows.Forms.Button
    Friend WithEvents btnYouXia As System.Windows.Forms.Button
    Friend WithEvents grpLens As System.Windows.Forms.GroupBox
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents btnFocusNear As System.Windows.Forms.Button
    Friend WithEvents btnFocusFar As System.Windows.Forms.Button
    Friend WithEvents btnIrisOpen As System.Windows.Forms.Button
    Friend WithEvents btnIrisClose As System.Windows.Forms.Button
    Friend WithEvents grpPreset As System.Windows.Forms.GroupBox
    Friend WithEvents txtPreset As System.Windows.Forms.TextBox
    Friend WithEvents btnPresetCall As System.Windows.Forms.Button
    Friend WithEvents btnPresetSet As System.Windows.Forms.Button
    Friend WithEvents btnPresetDelete As System.Windows.Forms.Button
    Friend WithEvents grpAux As System.Windows.Forms.GroupBox
    Friend WithEvents txtAux As System.Windows.Forms.TextBox
    Friend WithEvents btnAuxOn As System.Windows.Forms.Button
    Friend WithEvents btnAuxOff As System.Windows.Forms.Button
    Friend WithEvents grpAngle As System.Windows.Forms.GroupBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents cboModel As System.Windows.Forms.ComboBox
    Friend WithEvents lblPan As System.Windows.Forms.Label
    Friend WithEvents txtPan As System.Windows.Forms.TextBox
    Friend WithEvents btnPanGo As System.Windows.Forms.Button
    Friend WithEvents btnPanQuery As System.Windows.Forms.Button
    Friend WithEvents lblTilt As System.Windows.Forms.Label
    Friend WithEvents txtTilt As System.Windows.Forms.TextBox
    Friend WithEvents btnTiltGo As System.Windows.Forms.Button
    Friend WithEvents btnTiltQuery As System.Windows.Forms.Button
    Friend WithEvents lblLens As System.Windows.Forms.Label
    Friend WithEvents txtLens As System.Windows.Forms.TextBox
    Friend WithEvents btnLensGo As System.Windows.Forms.Button
    Friend WithEvents btnLensQuery As System.Windows.Forms.Button
    Friend WithEvents lblFrame As System.Windows.Forms.Label
    Friend WithEvents txtFrame As System.Windows.Forms.TextBox
    Friend WithEvents lblReply As System.Windows.Forms.Label
    Friend WithEvents txtReply As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
End Class
