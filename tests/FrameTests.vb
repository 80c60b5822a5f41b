''' <summary>
''' The frames of the four protocol classes, as they arrive over real links and show in the box.
''' </summary>
Public Class FrameTests
    <Fact>
    Public Sub PelcoDFramesAddBytesOneToFiveModulo256()
        Head.OverBothLinks(New commptzpd, New udpptzpd,
            Sub(head, ptz)
                ' 255 + 12 + 32 + 48 = 347, which wraps to 91 (5B).
                Assert.Equal("FF-FF-00-0C-20-30-5B", head.Sent(ptz, "czuoshang", 255, 32, 48))
                Assert.Equal("FF-01-00-07-00-0A-12", head.Sent(ptz, "diaoyuzhiwei", 1, 10))
            End Sub)
    End Sub

    <Fact>
    Public Sub PelcoPFramesXorTheirBytesAndCountAddressesFromOne()
        Head.OverBothLinks(New commptzpp, New udpptzpp,
            Sub(head, ptz)
                Assert.Equal("A0-01-00-08-00-20-AF-26", head.Sent(ptz, "shang", 2, 32))
                Assert.Equal("A0-00-00-00-00-00-AF-0F", head.Sent(ptz, "tingzhi", 1))
                Dim box As New TextBox
                Assert.Throws(Of OverflowException)(Sub() ptz.tingzhi(0, head.Comm, box))
                Assert.Equal("", box.Text)
                head.AssertNothingArrives()
            End Sub)
    End Sub

    <Fact>
    Public Sub AnglesGoInHundredthsHighByteFirst()
        Head.OverBothLinks(New commptzpd, New udpptzpd,
            Sub(head, ptz)
                Dim serial As Boolean = TypeOf ptz Is commptzpd
                ' 123.45 is 12345 = 30 39; -10.5 is 1050 with the sign bit, 8000 + 041A.
                Assert.Equal("FF-01-00-4B-30-39-B5", head.Sent(ptz, If(serial, "shuipingdy60", "shuipingdy"), 1, 123.45))
                Assert.Equal("FF-01-00-4D-84-1A-EC", head.Sent(ptz, If(serial, "chuizhidy60", "chuizhidy"), 1, -10.5))
                ' The 51 head sends a downward tilt as its plain magnitude: 4500 = 11 94.
                Assert.Equal("FF-01-00-4D-11-94-F3", head.Sent(ptz, "chuizhidy51", 1, -45.0))
            End Sub)
    End Sub

    <Fact>
    Public Sub Se51TiltPositioningSendsAndShowsSevenBytes()
        Head.OverBothLinks(New commptzpd, New udpptzpd,
            Sub(head, ptz)
                ' An upward tilt counts back from 360: +30 is sent as 33000 = 80 E8.
                Assert.Equal("FF-01-00-4D-80-E8-B6", head.Sent(ptz, "chuizhidy51", 1, 30.0))
            End Sub)
    End Sub
End Class
