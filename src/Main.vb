' Windows Forms window that pings either a host typed into a text box or the DNS servers of the
' active network adapters, and writes progress and one pass/fail verdict into a rich text box. The
' typed-host path runs from both the button click and the Enter key as duplicated steps, so a
' change to one should be mirrored in the other. Each run clears the output and rewrites the
' greeting that loading also writes. Exceptions thrown by a ping count as a failed ping rather
' than escaping the handler.
Imports System.Net.NetworkInformation

Public Class Main

    ''' <summary>
    ''' Both fields are refilled on every click of the computer-DNS button and read nowhere else.
    ''' </summary>
    Private nics As NetworkInterface()
    Private dnsIPs As IPAddressCollection

    Private Sub btnurldns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnurldns.Click

        ' Only exactly empty text is rejected; whitespace-only text goes on to the ping and
        ' usually fails there.
        If txturl.Text = "" Then
            MsgBox("You must type in the URL in the textbox below first!")
        Else

            rtb.Clear()

            rtb.Text = "Welcome To Sam Porter's Ping DNS Program."
            rtb.AppendText(vbCrLf)
            rtb.AppendText(vbCrLf)

            rtb.AppendText("Ping " & txturl.Text)
            rtb.AppendText(vbCrLf)

            Dim pingResult As Boolean
            ' Ping throws for names that cannot be resolved or bad input, and the catch turns that
            ' into the normal failure message.
            Try
                pingResult = My.Computer.Network.Ping(txturl.Text)
            Catch ex As Exception
                pingResult = False
            End Try

            rtb.AppendText(vbCrLf)

            If pingResult Then
                rtb.AppendText("Ping was successful!")
            Else
                rtb.AppendText("Ping failed!")
            End If
        End If


    End Sub

    Private Sub btncompdns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncompdns.Click

        Try

            nics = NetworkInterface.GetAllNetworkInterfaces()

            rtb.Clear()

            rtb.Text = "Welcome To Sam Porter's Ping DNS Program."
            rtb.AppendText(vbCrLf)

            ' Starts true, so any server that fails makes the verdict a failure; with no adapters
            ' up or no DNS servers, nothing is pinged and success is reported.
            Dim pingResult As Boolean = True

            For Each netInterface As NetworkInterface In nics
                ' Adapters that are not up are skipped along with their DNS servers.
                If netInterface.OperationalStatus = OperationalStatus.Up Then

                    dnsIPs = netInterface.GetIPProperties.DnsAddresses

                    For Each dnsIP As Net.IPAddress In dnsIPs

                        ' Addresses whose text holds a percent sign, such as IPv6 addresses with a
                        ' scope suffix, are skipped and do not affect the verdict.
                        If Not dnsIP.ToString.Contains("%") Then

                            rtb.AppendText(vbCrLf)
                            rtb.AppendText("ping " & dnsIP.ToString())
                            rtb.AppendText(vbCrLf)
                            ' A server that does not answer, or whose ping throws, fails the run;
                            ' the servers after it are still pinged.
                            Try
                                If Not My.Computer.Network.Ping(dnsIP.ToString()) Then pingResult = False
                            Catch ex As Exception
                                pingResult = False
                            End Try

                        End If
                    Next

                End If

            Next

            rtb.AppendText(vbCrLf)

            If pingResult Then
                rtb.AppendText("Ping was successful!")
            Else
                rtb.AppendText("Ping failed!")
            End If

        Catch ex As Exception
            rtb.AppendText(vbCrLf)
            rtb.AppendText("Ping failed!")
        End Try

    End Sub

    Private Sub txturl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txturl.KeyDown


        ' Only Enter starts a ping; other keys reach the text box as normal typing.
        If e.KeyCode = Keys.Enter Then
            If txturl.Text = "" Then
                MsgBox("You must type in the URL in the textbox below first!")
            Else
                rtb.Clear()

                rtb.Text = "Welcome To Sam Porter's Ping DNS Program."
                rtb.AppendText(vbCrLf)
                rtb.AppendText(vbCrLf)

                rtb.AppendText("Ping " & txturl.Text)
                rtb.AppendText(vbCrLf)

                Dim pingResult As Boolean
                Try
                    pingResult = My.Computer.Network.Ping(txturl.Text)
                Catch ex As Exception
                    pingResult = False
                End Try

                rtb.AppendText(vbCrLf)

                If pingResult Then
                    rtb.AppendText("Ping was successful!")
                Else
                    rtb.AppendText("Ping failed!")
                End If
            End If
            ' Set after both branches, so Enter never reaches the text box, including when the
            ' empty-text message was shown.
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Writes the same greeting that each handler writes again before its own output.
        rtb.Clear()

        rtb.Text = "Welcome To Sam Porter's Ping DNS Program."
        rtb.AppendText(vbCrLf)

    End Sub

End Class
