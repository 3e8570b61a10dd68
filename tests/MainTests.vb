' Each test drives the real main window under Xvfb, inside the namespace of stubs/network.sh.
Public Class MainTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own main window, disposed
    ''' after it runs.
    ''' </summary>
    Private ReadOnly form As New PingDNS.Main()

    Public Sub New()
        ' The form must be shown, since PerformClick does nothing unless the button is visible and
        ' enabled.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' The lookup checks only the form's direct child controls by name, so a nested control would
    ''' return Nothing.
    ''' </summary>
    Private Function Find(name As String) As Control
        Return form.Controls(name)
    End Function

    Private Function PingUrl(url As String) As String
        Find("txturl").Text = url
        CType(Find("btnurldns"), Button).PerformClick()
        ' This returns the whole text box, not just the newly added output.
        Return Find("rtb").Text
    End Function

    <Fact>
    Public Sub StartShowsWelcome()
        Assert.StartsWith("Welcome To Sam Porter's Ping DNS Program.", Find("rtb").Text)
    End Sub

    <Fact>
    Public Sub PingUrlDnsReportsSuccessAndFailure()
        ' The trailing $ makes the status the last text written.
        Assert.Matches("Ping localhost\s+Ping was successful!$", PingUrl("localhost"))
        Assert.Matches("Ping no-such-host\.invalid\s+Ping failed!$", PingUrl("no-such-host.invalid"))
    End Sub

    <Fact>
    Public Sub EnterInUrlBoxPingsLikeTheButton()
        ' OnKeyDown is protected, so it is called through reflection, and the handlers get the
        ' very args object checked afterwards.
        Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each url In {"localhost", "no-such-host.invalid"}
            Dim expected = PingUrl(url)
            Find("rtb").Text = ""
            Dim other As New KeyEventArgs(Keys.A)
            onKeyDown.Invoke(Find("txturl"), {other})
            Assert.Equal("", Find("rtb").Text)
            ' A key other than Enter must neither ping nor be suppressed.
            Assert.False(other.SuppressKeyPress)
            Dim enter As New KeyEventArgs(Keys.Enter)
            onKeyDown.Invoke(Find("txturl"), {enter})
            Assert.Equal(expected, Find("rtb").Text)
            Assert.True(enter.SuppressKeyPress)
        Next
    End Sub

    <Fact>
    Public Sub PingCompDnsPingsEachPlainServer()
        CType(Find("btncompdns"), Button).PerformClick()
        Dim text = Find("rtb").Text
        Assert.Contains("ping 127.0.0.1", text)
        Assert.Contains("ping 127.0.0.2", text)
        ' Addresses starting with fe80 must be skipped.
        Assert.DoesNotContain("fe80", text)
        Assert.EndsWith("Ping was successful!", text)
        ' With echo requests ignored inside the namespace, no server answers.
        IO.File.WriteAllText("/proc/sys/net/ipv4/icmp_echo_ignore_all", "1")
        Try
            CType(Find("btncompdns"), Button).PerformClick()
        Finally
            IO.File.WriteAllText("/proc/sys/net/ipv4/icmp_echo_ignore_all", "0")
        End Try
        Assert.Matches("ping 127\.0\.0\.2\s+Ping failed!$", Find("rtb").Text)
    End Sub

End Class
