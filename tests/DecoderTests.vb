''' <summary>
''' The reply decoders of otoh.vb: each takes returnv, shows it in the box and clears it.
''' </summary>
Public Class DecoderTests
    ''' <summary>
    ''' Sets the shared returnv, runs the decoder on a fresh box, and checks that the box shows the
    ''' reply and that returnv is cleared afterwards.
    ''' </summary>
    Private Shared Function Decode(ByVal decoder As Func(Of TextBox, Double), ByVal reply As String) As Double
        Dim box As New TextBox
        returnv = reply
        Dim angle As Double = decoder(box)
        Assert.Equal(reply, box.Text)
        Assert.Equal("", returnv)
        Return angle
    End Function

    <Fact>
    Public Sub WordsAreHundredthsOfADegree()
        ' 1F 40 is 8000 hundredths, giving 80.0; 30 39 is 12345, giving 123.45.
        Assert.Equal(80.0, Decode(AddressOf shpjisuan60, "FF-01-00-59-1F-40-B9"))
        Assert.Equal(123.45, Decode(AddressOf jtjisuan60, "FF-01-00-5D-30-39-C7"))
    End Sub

    <Fact>
    Public Sub TiltsReadTheirSign()
        ' For model 60 the top bit is the sign: 84 1A is 8000 plus 041A, that is 1050, giving
        ' -10.5.
        Assert.Equal(-10.5, Decode(AddressOf chzjisuan60, "FF-01-00-5B-84-1A-FA"))
        Assert.Equal(10.5, Decode(AddressOf chzjisuan60, "FF-01-00-5B-04-1A-7A"))
        ' For model 51, 11 94 is 4500 read as downward, giving -45; 80 E8 is 33000, and 36000
        ' minus 33000 gives +30.
        Assert.Equal(-45.0, Decode(AddressOf chzjisuan51, "FF-01-00-5B-11-94-01"))
        Assert.Equal(30.0, Decode(AddressOf chzjisuan51, "FF-01-00-5B-80-E8-C4"))
    End Sub

    <Fact>
    Public Sub OtherRepliesGiveZero()
        Dim decoders() As Func(Of TextBox, Double) = {AddressOf shpjisuan60, AddressOf shpjisuan51, AddressOf jtjisuan60, AddressOf chzjisuan60, AddressOf chzjisuan51}
        For Each decoder In decoders
            ' Command byte 5F is not a reply any decoder accepts, and FF-01 is too short, so both
            ' decode to 0.
            Assert.Equal(0.0, Decode(decoder, "FF-01-00-5F-1F-40-BF"))
            Assert.Equal(0.0, Decode(decoder, "FF-01"))
        Next
    End Sub
End Class
