Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Public Class UpdateCheckTests

    ''' <summary>
    ''' Starts the update site's stand-in on a free loopback port, serving a folder whose
    ''' check/updateCHK.html holds the given page, and points web requests at it as their proxy.
    ''' </summary>
    Private Function StartUpdateSite(ByVal page As String) As Process
        ' Using a random folder name keeps runs from reading each other's pages.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(folder, "check"))
        File.WriteAllText(Path.Combine(folder, "check", "updateCHK.html"), page)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim site As Process = Process.Start("mono", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateSite.exe"), folder, port))
        For attempt As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Return site
    End Function

    <Fact>
    Sub StartWithUpdateCheckShowsForm2ForANewerVersion()
        Dim site As Process = StartUpdateSite("<p>DVR Time Calculator=v5.2.0=a.zip</p><p>DVR Time Calculator=v5.1.0=b.zip</p>")
        Try
            ResetSettings()
            My.Settings.updateonstartup = CheckState.Checked
            Dim form As Form1 = ShowForm1()
            Assert.True(form.CheckBox1.Checked)
            Dim notice As Form2 = My.MyProject.Forms.Form2
            Assert.True(notice.Visible)
            ' v5.0.1 is also the version that the second test's page uses to mean no update.
            Assert.Equal("v5.0.1", notice.Label6.Text)
            ' The expected newer version is the second entry on the page, not the highest number
            ' listed.
            Assert.Equal("v5.1.0", notice.Label7.Text)
            form.Close()
        Finally
            My.MyProject.Forms.Form2.Close()
            site.Kill()
        End Try
    End Sub

    <Fact>
    Sub UpdateCheckShowsNothingWithoutANewerVersion()
        Dim site As Process = StartUpdateSite("DVR Time Calculator=v5.0.1=same.zip")
        Try
            ResetSettings()
            Dim form As Form1 = ShowForm1()
            ' AutoUpdateStartup is called directly instead of being triggered through the startup
            ' setting.
            form.AutoUpdateStartup()
            Assert.False(My.MyProject.Forms.Form2.Visible)
            form.Close()
        Finally
            site.Kill()
        End Try
    End Sub

End Class
