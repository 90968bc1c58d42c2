Imports System.Net
Imports System.Net.Sockets

Public Class Main

    Private NbSent As Integer = 0

    ' Il ne s'agit pas de construire du IGMP stricto sensu, 
    ' mais de simuler un routeur qui enverrait des requêtes IGMPv2 générales... 
    ' On se place donc sur la bonne couche ... layer ;)

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Get all local IPv4 addresses to fill the combobox
        cbAddresses.Items.Clear()
        Dim myHostEntry As IPHostEntry = Dns.GetHostEntry(Dns.GetHostName())
        For i As Integer = 0 To myHostEntry.AddressList.Length - 1
            If myHostEntry.AddressList(i).ToString.Split(New Char() {"."}).Length = 4 Then
                cbAddresses.Items.Add(myHostEntry.AddressList(i))
            End If
        Next
        ' Needs at least one IPv4 address; with an empty list this assignment throws.
        cbAddresses.SelectedIndex = 0

        ' Sends at once rather than waiting 60 s for the first tick.
        SendDoubleQuery()

    End Sub

    ' Il ne s'agit pas de construire du IGMP stricto sensu, 
    ' mais de simuler un routeur qui enverrait des requêtes IGMPv2 générales... 
    ' On se place donc sur la bonne couche ... layer ;)
    Private Sub GeneralQuery(ByVal LocalIPAddress As String)

        ' Voici le tuple
        ' IGMP message type = 0x11 -> Membership Query
        ' Max Response Time = 0x64 -> 10 seconds
        ' Checksum = 0xEE9B
        ' Group Address = 0.0.0.0 -> General Query
        Dim buffer() As Byte = {&H11, &H64, &HEE, &H9B, &H0, &H0, &H0, &H0}

        ' On va forger un datagramme IGMP
        ' Pour le datagramme IP, c'est le noyau qui s'en occupera et placera le 224.0.0.1 dans l'en-tête IP
        ' On envoie en effet le datagramme dans la destination adequate de l'IP multicast
        Dim dstAddress As System.Net.IPAddress = System.Net.IPAddress.Parse("224.0.0.1")
        ' Raw sockets have no ports, so port 0 only fills the endpoint.
        Dim dstEndPoint As New System.Net.IPEndPoint(dstAddress, 0)

        ' Création du socket
        Dim locIPAddress As System.Net.IPAddress = System.Net.IPAddress.Parse(LocalIPAddress)
        Dim srcEndPoint As New System.Net.IPEndPoint(locIPAddress, 0)

        ' A raw IGMP socket sends the buffer as the IP payload; the system builds the IP header
        ' toward 224.0.0.1.
        Using mySocket As New System.Net.Sockets.Socket(dstAddress.AddressFamily, System.Net.Sockets.SocketType.Raw, ProtocolType.Igmp)
            ' Binding sets the source address the query leaves from.
            mySocket.Bind(srcEndPoint)

            ' Envoi du datagramme
            mySocket.SendTo(buffer, dstEndPoint)
        End Using

        ' Counts packets, so each double query adds 2.
        NbSent += 1
        lNbSent.Text = "Packets sent: " & NbSent.ToString
        lLastSent.Text = "Last packet sent: " & Date.Now.ToString("HH:mm:ss")

    End Sub
    Private Sub SendDoubleQuery()
        Dim LocalIPAddress As String = cbAddresses.Items(cbAddresses.SelectedIndex).ToString.Trim

        'Send the general query twice (Reliability)
        GeneralQuery(LocalIPAddress)
        GeneralQuery(LocalIPAddress)
    End Sub

    Private Sub bSendNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSendNow.Click
        SendDoubleQuery()
    End Sub

    Private Sub QueryTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueryTimer.Tick
        SendDoubleQuery()
    End Sub
End Class
