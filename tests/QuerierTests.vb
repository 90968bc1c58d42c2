' Runs on Xvfb inside the stand-in LAN (stubs/lan.sh), so that the queries reach its host alone.
Public Class QuerierTests

    ' The querier side's IPv4 addresses; fails outside the stand-in LAN, before anything is sent.
    Private Shared Function LanAddresses() As String()
        Dim lan = NetworkInterface.GetAllNetworkInterfaces().Single(Function(n) n.Name = "vquerier")
        Return lan.GetIPProperties().UnicastAddresses.Select(Function(u) u.Address).
            Where(Function(a) a.AddressFamily = AddressFamily.InterNetwork).Select(Function(a) a.ToString()).ToArray()
    End Function

    ' A raw IGMP socket on the querier's side gets a copy of each query sent.
    Private Shared Function OpenCapture() As Socket
        Dim capture As New Socket(AddressFamily.InterNetwork, SocketType.Raw, ProtocolType.Igmp)
        capture.ReceiveTimeout = 5000
        Return capture
    End Function

    ' Reads the next queries the capture holds, checks each packet and returns their sources.
    Private Shared Function ReadQueries(capture As Socket, count As Integer) As List(Of String)
        Dim sources As New List(Of String)
        Dim packet(1499) As Byte
        Do While sources.Count < count
            Dim length = capture.Receive(packet)
            Dim header = (packet(0) And &HF) * 4
            If packet(header) <> &H11 Then Continue Do ' the host's reports
            Assert.Equal(New Byte() {&H11, &H64, &HEE, &H9B, 0, 0, 0, 0}, packet.Skip(header).Take(length - header))
            Assert.Equal("224.0.0.1", New IPAddress(packet.Skip(16).Take(4).ToArray()).ToString())
            sources.Add(New IPAddress(packet.Skip(12).Take(4).ToArray()).ToString())
        Loop
        Return sources
    End Function

    <Fact>
    Public Sub StartListsTheAddressesAndSendsTwoQueriesFromTheFirst()
        Dim lan = LanAddresses()
        Assert.Equal(2, lan.Length)
        Using capture = OpenCapture(), form As New Main()
            form.Show()
            Assert.Equal(lan, form.cbAddresses.Items.Cast(Of Object)().Select(Function(a) a.ToString()))
            Assert.Equal(0, form.cbAddresses.SelectedIndex)
            Assert.Equal({lan(0), lan(0)}, ReadQueries(capture, 2))
            Assert.Equal("Packets sent: 2", form.lNbSent.Text)
            Assert.Matches("^Last packet sent: \d\d:\d\d:\d\d$", form.lLastSent.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SendNowSendsTwoQueriesFromTheSelectedAddress()
        Dim lan = LanAddresses()
        Using capture = OpenCapture(), form As New Main()
            form.Show()
            form.cbAddresses.SelectedIndex = 1
            Dim openFiles = IO.Directory.GetFiles("/proc/self/fd").Length
            form.bSendNow.PerformClick()
            Assert.Equal({lan(0), lan(0), lan(1), lan(1)}, ReadQueries(capture, 4))
            Assert.Equal("Packets sent: 4", form.lNbSent.Text)
            Assert.Equal(openFiles, IO.Directory.GetFiles("/proc/self/fd").Length) ' each query's socket is closed
        End Using
    End Sub

    <Fact>
    Public Sub EachTimerTickSendsTwoQueries()
        Dim lan = LanAddresses()
        Using capture = OpenCapture(), form As New Main()
            form.QueryTimer.Interval = 500 ' rather than 60 s
            form.Show()
            Dim deadline = Date.Now.AddSeconds(10)
            Do Until form.lNbSent.Text = "Packets sent: 4" OrElse Date.Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            form.QueryTimer.Stop()
            Assert.Equal("Packets sent: 4", form.lNbSent.Text)
            Assert.Equal({lan(0), lan(0), lan(0), lan(0)}, ReadQueries(capture, 4))
        End Using
    End Sub
End Class
