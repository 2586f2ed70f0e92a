''' <summary>
''' Starts App.exe under mono twice. The second launch must exit within 15 seconds with no exception
''' text on standard error, while the first keeps running. Standard error is redirected so it can be
''' searched, and the first process is killed even when an assertion fails.
''' </summary>
Public Class StartTests

    Private Function Start() As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "App.exe") & """")
        info.UseShellExecute = False
        info.RedirectStandardError = True
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub StartsAndKeepsOneInstance()
        Dim first As Process = Start()
        Try
            Assert.False(first.WaitForExit(10000))
            Dim second As Process = Start()
            Assert.True(second.WaitForExit(15000))
            Assert.DoesNotContain("Exception", second.StandardError.ReadToEnd())
            Assert.False(first.HasExited)
        Finally
            first.Kill()
        End Try
        Assert.DoesNotContain("Exception", first.StandardError.ReadToEnd())
    End Sub

End Class
