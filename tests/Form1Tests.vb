''' <summary>
''' Each job of the window, driven through its own controls over a real link.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub MoveThenStop()
        ' Window opens Form1's own link to this head, so each click travels the real path.
        Using head As New UdpHead, window As New Window(head, "Pelco-D")
            window.Form.txtVp.Text = "32"
            window.Form.txtVt.Text = "48"
            window.Form.btnZuoShang.PerformClick()
            ' Command 0C with pan speed 20 (32) and tilt speed 30 (48); the check is 1+12+32+48 =
            ' 93 = 5D.
            Assert.Equal("FF-01-00-0C-20-30-5D", head.Receive(7))
            window.Form.btnTingZhi.PerformClick()
            Assert.Equal("FF-01-00-00-00-00-01", head.Receive(7))
            ' txtFrame keeps only the most recent frame sent.
            Assert.Equal("FF-01-00-00-00-00-01", window.Form.txtFrame.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Lens()
        Using head As New PtyHead, window As New Window(head, "Pelco-P")
            window.Form.btnZoomIn.PerformClick()
            ' Camera id 1 goes out as Pelco-P address 00; the XOR of A0, 20 and AF gives 2F.
            Assert.Equal("A0-00-00-20-00-00-AF-2F", head.Receive(8))
            window.Form.btnFocusFar.PerformClick()
            Assert.Equal("A0-00-01-00-00-00-AF-0E", head.Receive(8))
            Assert.Equal("A0-00-01-00-00-00-AF-0E", window.Form.txtFrame.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Preset()
        Using head As New UdpHead, window As New Window(head, "Pelco-P")
            window.Form.txtPreset.Text = "10"
            window.Form.btnPresetSet.PerformClick()
            ' Preset 10 goes out as 0A after command 03.
            Assert.Equal("A0-00-00-03-00-0A-AF-06", head.Receive(8))
        End Using
    End Sub

    <Fact>
    Public Sub AuxiliarySwitch()
        Using head As New PtyHead, window As New Window(head, "Pelco-D")
            window.Form.txtAux.Text = "2"
            window.Form.btnAuxOn.PerformClick()
            ' Aux 2 goes out with command 09; the check is 1+9+2 = 0C.
            Assert.Equal("FF-01-00-09-00-02-0C", head.Receive(7))
        End Using
    End Sub

    <Fact>
    Public Sub PositioningFollowsTheModel()
        Using head As New PtyHead, window As New Window(head, "Pelco-D")
            ' Model 60 routes the pan button to shuipingdy60, and 123.45 is sent as 12345 = 30 39.
            window.Form.cboModel.SelectedItem = "60"
            window.Form.txtPan.Text = "123.45"
            window.Form.btnPanGo.PerformClick()
            Assert.Equal("FF-01-00-4B-30-39-B5", head.Receive(7))
            ' Switching to 51 routes tilt to chuizhidy51, where +30 is sent as 33000 = 80 E8.
            window.Form.cboModel.SelectedItem = "51"
            window.Form.txtTilt.Text = "30"
            window.Form.btnTiltGo.PerformClick()
            Assert.Equal("FF-01-00-4D-80-E8-B6", head.Receive(7))
            Assert.Equal("FF-01-00-4D-80-E8-B6", window.Form.txtFrame.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReadoutDecodesTheHeadsReply()
        Using head As New UdpHead, window As New Window(head, "Pelco-D")
            window.Form.cboModel.SelectedItem = "51"
            ' PerformClick blocks inside Query, so the head must read the query and answer from
            ' another task within Query's wait.
            Dim answering = Task.Run(
                Function()
                    Dim query As String = head.Receive(7)
                    head.Answer({&HFF, 1, 0, &H5B, &H80, &HE8, &HC4})
                    Return query
                End Function)
            window.Form.btnTiltQuery.PerformClick()
            ' The tilt query 53 is answered with 5B carrying the word.
            Assert.Equal("FF-01-00-53-00-00-54", answering.Result)
            Assert.Equal("FF-01-00-5B-80-E8-C4", window.Form.txtReply.Text)
            Assert.Equal("30", window.Form.txtTilt.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MistakesShowAMessageAndSendNothing()
        Using head As New UdpHead, window As New Window(head, "Pelco-D")
            ' Three mistakes follow: an empty address, positioning under Pelco-P, and sending
            ' after the link is closed; each must leave a message.
            window.Form.txtCamid.Text = ""
            window.Form.btnShang.PerformClick()
            Assert.NotEqual("", window.Form.lblStatus.Text)
            window.Form.txtCamid.Text = "1"
            window.Form.cboProtocol.SelectedItem = "Pelco-P"
            ' The status is cleared before each new mistake so that every NotEqual checks a fresh
            ' message.
            window.Form.lblStatus.Text = ""
            window.Form.btnPanGo.PerformClick()
            Assert.NotEqual("", window.Form.lblStatus.Text)
            window.Form.btnLink.PerformClick()
            window.Form.lblStatus.Text = ""
            window.Form.btnShang.PerformClick()
            Assert.NotEqual("", window.Form.lblStatus.Text)
            ' No frame was ever built, so the head receives nothing and the window stays open.
            Assert.Equal("", window.Form.txtFrame.Text)
            Assert.True(window.Form.Visible)
            head.AssertNothingArrives()
        End Using
    End Sub
End Class
