<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The head's end of a real link that the tests drive: a loopback UDP socket, or the pty pair that
''' run.sh makes with socat (PTZ_PTY_A for the program, PTZ_PTY_B for the head).
''' </summary>
Friend MustInherit Class Head
    Implements IDisposable

    ' The program's end, as the protocol classes take it.
    Public MustOverride ReadOnly Property Comm As Object
    Public MustOverride Function Receive(ByVal count As Integer) As String
    Public MustOverride Sub Answer(ByVal reply() As Byte)
    Public MustOverride Function Waiting() As Integer
    Public MustOverride Sub Dispose() Implements IDisposable.Dispose

    ' Calls name(args..., Comm, box) on ptz as Form1 does, checks that the box shows what arrived,
    ' and returns it.
    Public Function Sent(ByVal ptz As Object, ByVal name As String, ByVal ParamArray args() As Object) As String
        Dim box As New TextBox
        CallByName(ptz, name, CallType.Method, args.Concat({Comm, box}).ToArray())
        Dim frame As String = Receive(If(TypeOf ptz Is commptzpp OrElse TypeOf ptz Is udpptzpp, 8, 7))
        Assert.Equal(frame, box.Text)
        Return frame
    End Function

    Public Sub AssertNothingArrives()
        Threading.Thread.Sleep(300)
        Assert.Equal(0, Waiting())
    End Sub

    ' Runs check over the pty pair with the serial class, then over UDP with the udp class.
    Public Shared Sub OverBothLinks(ByVal serial As Object, ByVal udp As Object, ByVal check As Action(Of Head, Object))
        Using head As New PtyHead
            check(head, serial)
        End Using
        Using head As New UdpHead
            check(head, udp)
        End Using
    End Sub
End Class

Friend Class UdpHead
    Inherits Head
    Private ReadOnly client As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
    Private ReadOnly program As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
    Private peer As IPEndPoint

    Public Sub New()
        client.Client.ReceiveTimeout = 3000
        program.Connect(client.Client.LocalEndPoint)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(client.Client.LocalEndPoint, IPEndPoint).Port
        End Get
    End Property

    Public Overrides ReadOnly Property Comm As Object
        Get
            Return program
        End Get
    End Property

    ' One whole datagram, whatever its length.
    Public Overrides Function Receive(ByVal count As Integer) As String
        Return BitConverter.ToString(client.Receive(peer))
    End Function

    Public Overrides Sub Answer(ByVal reply() As Byte)
        client.Send(reply, reply.Length, peer)
    End Sub

    Public Overrides Function Waiting() As Integer
        Return client.Available
    End Function

    Public Overrides Sub Dispose()
        program.Close()
        client.Close()
    End Sub
End Class

Friend Class PtyHead
    Inherits Head
    Public Shared ReadOnly ProgramPort As String = Environment.GetEnvironmentVariable("PTZ_PTY_A")
    Private ReadOnly port As New SerialPort(Environment.GetEnvironmentVariable("PTZ_PTY_B"))
    Private program As SerialPort

    Public Sub New()
        port.ReadTimeout = 3000
        port.Open()
        port.DiscardInBuffer()
    End Sub

    ' Opened on first use, so that Form1 can open the program's end itself instead.
    Public Overrides ReadOnly Property Comm As Object
        Get
            If program Is Nothing Then
                program = New SerialPort(ProgramPort)
                program.Open()
            End If
            Return program
        End Get
    End Property

    Public Overrides Function Receive(ByVal count As Integer) As String
        Dim bytes(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            got += port.Read(bytes, got, count - got)
        End While
        Return BitConverter.ToString(bytes)
    End Function

    Public Overrides Sub Answer(ByVal reply() As Byte)
        port.Write(reply, 0, reply.Length)
    End Sub

    Public Overrides Function Waiting() As Integer
        Return port.BytesToRead
    End Function

    Public Overrides Sub Dispose()
        If program IsNot Nothing Then program.Close()
        port.Close()
    End Sub
End Class

''' <summary>
''' Form1 shown as the program shows it, with the protocol chosen and its link opened to the head.
''' </summary>
Friend Class Window
    Implements IDisposable
    Public ReadOnly Form As New Form1

    Public Sub New(ByVal head As Head, ByVal protocol As String)
        Form.Show()
        Form.cboProtocol.SelectedItem = protocol
        If TypeOf head Is UdpHead Then
            Form.rbUdp.Checked = True
            Form.txtUdpPort.Text = CType(head, UdpHead).Port
        Else
            Form.txtPort.Text = PtyHead.ProgramPort
        End If
        Form.btnLink.PerformClick()
        Assert.Equal("关闭", Form.btnLink.Text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form.btnLink.Text = "关闭" Then Form.btnLink.PerformClick()
        Form.Close()
    End Sub
End Class
