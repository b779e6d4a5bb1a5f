Public Class UpdateTests
    Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' Binding port 0 lets the system pick a free port, which is released at once for the
        ' server to take.
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>
    ''' Runs check with the framework's proxy pointed at port on this machine, where the update
    ''' server stand-in answers when serve is set.
    ''' </summary>
    Sub WithUpdateServer(ByVal serve As Boolean, ByVal check As Action)
        Dim port As Integer = FreePort()
        Dim server As Process = Nothing
        If serve Then
            server = Process.Start(New ProcessStartInfo("mono", "UpdateServer.exe " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The server prints its first line only after it starts listening, so reading that
            ' line keeps requests from arriving too early.
            server.StandardOutput.ReadLine()
        End If
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Try
            Run(check)
        Finally
            If server IsNot Nothing Then server.Kill()
        End Try
    End Sub

    <Fact>
    Sub CheckShowsTheServerVersionAndYesDownloadsTheUpdate()
        ' The old archive is deleted first so that the byte comparison below can only pass on a
        ' fresh download.
        File.Delete(Path.Combine(Application.StartupPath, "update.7z"))
        Try
            WithUpdateServer(True, Sub()
                                       Dim dialog = Program.updatedl
                                       dialog.Show()
                                       Dim said = Answering(Sub()
                                                                dialog.Button1.PerformClick()
                                                                ' The updated flag is expected to turn true after
                                                                ' the download finishes, which the second box
                                                                ' confirms.
                                                                WaitUntil(Function() dialog.updated)
                                                            End Sub, "Yes")
                                       Assert.Equal("3.0.0.0", dialog.cl_app_ver.Text)
                                       Assert.Equal("3.1.0.0", dialog.sv_app_ver.Text)
                                       Assert.Equal("An update is available.", dialog.lbl_answer.Text)
                                       Assert.Equal({"An update is available. Would you like to download it now?", "Update download complete! Exit program to install update."}, said)
                                       Assert.Equal(File.ReadAllBytes("desktopsorter/update.7z"), File.ReadAllBytes(Path.Combine(Application.StartupPath, "update.7z")))
                                       File.WriteAllText("desktopsorter/sv_version", "10.0.0.0")
                                       said = Answering(Sub()
                                                            dialog.Button1.PerformClick()
                                                            WaitUntil(Function() dialog.btnStart.Enabled)
                                                        End Sub, "No")
                                       Assert.Equal("An update is available. Would you like to download it now?", said.Single())
                                   End Sub)
        Finally
            ' Restores the version the other tests expect, even when an assertion fails.
            File.WriteAllText("desktopsorter/sv_version", "3.1.0.0")
        End Try
    End Sub

    <Fact>
    Sub CheckWithNoServerSaysItCannotConnect()
        WithUpdateServer(False, Sub()
                                    Dim dialog = Program.updatedl
                                    dialog.Show()
                                    Dim said = Answering(Sub()
                                                             dialog.Button1.PerformClick()
                                                             WaitUntil(Function() dialog.btnStart.Enabled)
                                                         End Sub)
                                    Assert.Equal("Desktop Sorter can't connect to the update server right now, Please try again later.", said.Single())
                                    ' After the failed connection, Start is expected enabled again
                                    ' and Stop disabled.
                                    Assert.True(dialog.btnStart.Enabled And Not dialog.btnStop.Enabled)
                                End Sub)
    End Sub

    <Fact>
    Sub ClosingAfterAnUpdateRunsUpdateExe()
        Dim extracted As String = Path.Combine(Application.StartupPath, "whatsnew.txt")
        ' whatsnew.txt is removed so that its reappearance can only come from extracting
        ' update.7z.
        File.Delete(extracted)
        File.Copy("desktopsorter/update.7z", Path.Combine(Application.StartupPath, "update.7z"), True)
        Run(Sub()
                Dim folder As String = NewFolder()
                Dim main = Start(folder, folder & "/out")
                ' Setting updated directly stands for a finished download, which is what makes
                ' Close start update.exe.
                Program.updatedl.updated = True
                main.Close()
                ' The wait also requires a non-zero length, so the text is not read while
                ' extraction has only created the file.
                WaitUntil(Function() File.Exists(extracted) AndAlso New FileInfo(extracted).Length > 0)
                Assert.Equal("Desktop Sorter 3.1.0.0", File.ReadAllText(extracted).Trim())
            End Sub)
    End Sub
End Class
