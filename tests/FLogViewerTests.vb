''' <summary>
''' Exercises the log viewer form with xUnit facts: which path it shows on load, what a link click
''' does for formatted and plain logs, and which paths count as formattable. Every click goes
''' through ClickLink. ClickLink raises LinkLabel's protected OnLinkClicked by reflection while a
''' timer watches for, and closes, any extra form. The facts share My.Settings.LastPath, files in
''' the temp folder and the PATH variable. PATH is changed for the whole process and never restored.
''' </summary>
Public Class FLogViewerTests

    ' Exposes the form's Protected rule to the tests.
    Private Class FormatRule
        Inherits FLogViewer
        Public Function Check(ByVal s As String) As Boolean
            Return CanFormat(s)
        End Function
    End Class

    ' Clicks the link label as a user does and reports whether the form's error box came up
    ' (closing it, so that a broken job fails instead of waiting on the box).
    Private Function ClickLink(ByVal form As FLogViewer) As Boolean
        Dim errorBox As Boolean = False
        ' A Windows Forms timer ticks on the UI message loop, so it fires every 300 ms while a
        ' modal box opened inside the click handler pumps messages.
        Dim timer As New Timer() With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' The list is copied first because closing a form changes
                                   ' OpenForms during the loop.
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If open IsNot form Then errorBox = True : open.Close()
                                   Next
                               End Sub
        timer.Start()
        ' Passing the first link makes the handler run synchronously, just as a real click would.
        Dim link As LinkLabel = form.LinkLabelCRR2008Log
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        ' A box left open after the handler returns is not seen.
        timer.Stop()
        Return errorBox
    End Function

    <Fact>
    Public Sub LoadShowsFirstLineOfLastLogPathElseSavedSetting()
        ' The file beside the executable wins over the saved setting, and only its first line is
        ' shown.
        Dim file As String = Path.Combine(Application.StartupPath, "LastLogPath.log")
        IO.File.WriteAllText(file, "/logs/first.log" & vbLf & "/logs/second.log" & vbLf)
        My.Settings.LastPath = "/logs/saved.log"
        Using form As New FLogViewer()
            form.Show()
            Assert.Equal("/logs/first.log", form.txtCRR2008Log.Text)
        End Using

        ' Without the file, the form falls back to My.Settings.LastPath.
        IO.File.Delete(file)
        My.Settings.LastPath = "/logs/saved.log"
        Using form As New FLogViewer()
            form.Show()
            Assert.Equal("/logs/saved.log", form.txtCRR2008Log.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FormattedLogBecomesEscapedPageBesideCss()
        ' The _THREADS name makes CanFormat accept this log, so the formatted branch runs.
        Dim log As String = Path.Combine(Path.GetTempPath(), "app_THREADS.log")
        IO.File.WriteAllLines(log, {"start", "a < b & c", "end"})
        Dim page As String = Path.Combine(Path.GetTempPath(), "19011973FEDITOR19011973.html")
        ' The page is deleted first, so the read below only passes if this click wrote it.
        IO.File.Delete(page)
        Using form As New FLogViewer()
            form.txtCRR2008Log.Text = log
            form.chkboxFormattedLog.Checked = True
            Assert.False(ClickLink(form))
        End Using
        Dim html As String = IO.File.ReadAllText(page)
        Assert.Contains("start", html)
        ' The < and & must come out as entities, which shows the line text is escaped in the HTML.
        Assert.Contains("a &lt; b &amp; c", html)
        Assert.Contains("end", html)
        Assert.True(IO.File.Exists(Path.Combine(Path.GetTempPath(), "LogTransformer.css")))
    End Sub

    <Fact>
    Public Sub PlainLogIsSavedAndHandedToExplorer()
        ' A recording xdg-open on PATH, where the explorer.exe stand-in hands the path on.
        Dim bin As String = Path.Combine(Path.GetTempPath(), "fake-xdg-open")
        Dim opened As String = Path.Combine(bin, "opened.txt")
        Directory.CreateDirectory(bin)
        IO.File.Delete(opened)
        ' The script writes its first argument to opened.txt, so the test can see which path
        ' reached the opener.
        IO.File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        ' Prepending puts this script ahead of any other xdg-open on PATH.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))

        ' This file is never created and lacks _THREADS, so the plain branch runs.
        Dim log As String = Path.Combine(Path.GetTempPath(), "plain.log")
        Using form As New FLogViewer()
            form.txtCRR2008Log.Text = log
            Assert.False(ClickLink(form))
        End Using
        ' The clicked path is kept as the new saved setting.
        Assert.Equal(log, My.Settings.LastPath)
        ' The opener runs in another process, so the file is polled every 100 ms for up to 10
        ' seconds.
        Dim waited As Integer = 0
        While Not IO.File.Exists(opened) AndAlso waited < 10000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        ' Trim drops the newline that echo appends.
        Assert.Equal(log, IO.File.ReadAllText(opened).Trim())
    End Sub

    <Fact>
    Public Sub CanFormatTakesOnlyThreadsLogs()
        Using rule As New FormatRule()
            Assert.True(rule.Check("C:\logs\app_THREADS.log"))
            ' Case and surrounding spaces are ignored.
            Assert.True(rule.Check(" c:\logs\app_threads.log "))
            ' A bare name with no folder or extension also passes.
            Assert.True(rule.Check("app_THREADS"))
            Assert.False(rule.Check("C:\logs\app_MAIN.log"))
            ' Blank input and Nothing are rejected without throwing.
            Assert.False(rule.Check("   "))
            Assert.False(rule.Check(Nothing))
        End Using
    End Sub

End Class
