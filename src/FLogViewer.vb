' A form that remembers the last log file chosen, shows it in a text box and opens it. On load,
' the path of a small file beside the executable is set first, then that file's first line is read
' as the last path, falling back to the saved setting. Choosing a file or clicking the link stores
' the path in both the text box and the setting. When the log name qualifies and the checkbox is
' ticked, the link applies an XSL transform to the log, writes HTML to the temp folder and opens
' that instead.
Imports System.IO
Imports System.Xml
Imports com.renreto.thermfw.dotnet.crr.logger.samples

Public Class FLogViewer

    ''' <summary>
    ''' Full path of the text file whose first line holds the last used log path; Nothing if it
    ''' could not be built.
    ''' </summary>
    Private m_LastLogPath As String
    ''' <summary>
    ''' Path of the last log chosen, shown in the text box and copied to the settings.
    ''' </summary>
    Private m_LastPath As String

    Private Sub FLogViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Threading.Thread.Sleep(5000)
        InitLastLogPath()
        InitLastPath()
        UpdateTxtCRR2008Log()
    End Sub

    Protected Property LastPath() As String
        Get
            Return m_LastPath
        End Get
        Set(ByVal value As String)
            m_LastPath = value
        End Set
    End Property

    Protected Property LastLogPath() As String
        Get
            Return m_LastLogPath
        End Get
        Set(ByVal value As String)
            m_LastLogPath = value
        End Set
    End Property

    Protected Overridable Sub InitLastLogPath()
        Try
            LastLogPath = Application.StartupPath & "\LastLogPath.log"
        Catch ex As Exception
            LastLogPath = Nothing 'ignore exception
        End Try
    End Sub

    ''' <summary>
    ''' Needs LastLogPath set beforehand, so InitLastLogPath must run first. Only the first line of
    ''' the file is used. A missing or unreadable file is ignored, and a null or blank result falls
    ''' back to the saved setting.
    ''' </summary>
    Protected Overridable Sub InitLastPath()
        If LastLogPath IsNot Nothing Then
            Dim reader As StringReader = Nothing
            Dim line As String
            Try
                reader = New StringReader(My.Computer.FileSystem.ReadAllText(LastLogPath))
                line = reader.ReadLine()
                ' Runs at most once because of Exit While, so it acts as a null check on the first
                ' line.
                While line IsNot Nothing
                    LastPath = line
                    Exit While
                End While
            Catch ex As Exception
                'ignore
            Finally
                If reader IsNot Nothing Then
                    reader.Close()
                End If
            End Try
        End If
        If LastPath Is Nothing OrElse LastPath.Trim() = "" Then
            LastPath = My.Settings.LastPath
        End If
    End Sub

    Protected Overridable Sub UpdateTxtCRR2008Log()
        txtCRR2008Log.Text = LastPath
        My.Settings.LastPath = LastPath
    End Sub

    ''' <summary>
    ''' The dialog opens on the current text. Any exception is reported and LastPath stays
    ''' unchanged.
    ''' </summary>
    Private Sub btnCRR2008Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCRR2008Open.Click
        OpenFileDialog1.FileName = txtCRR2008Log.Text
        Try
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                LastPath = OpenFileDialog1.FileName
                UpdateTxtCRR2008Log()
            End If
        Catch ex As Exception
            MessageBox.Show("Path not valid (delte text in the textbox and try to search by 'open' button).", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LinkLabelCRR2008Log_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCRR2008Log.LinkClicked
        Dim writer As XmlWriter = Nothing
        'qui lancio il link
        Dim filenames As List(Of String)
        Dim logTransformer As SimpleDefaultLogFormatter
        Dim myLogPath As String = txtCRR2008Log.Text
        Dim flagOpenInBrowserByLogtransformer As Boolean = CanFormat(myLogPath)

        ' The typed path is stored before any opening is tried, so it is kept even if opening
        ' fails.
        LastPath = myLogPath
        UpdateTxtCRR2008Log()

        Try
            If flagOpenInBrowserByLogtransformer AndAlso chkboxFormattedLog.Checked Then
                filenames = New List(Of String)
                filenames.Add(myLogPath)
                logTransformer = New SimpleDefaultLogFormatter()
                logTransformer.Files = filenames
                logTransformer.XslFile = Application.StartupPath & "\LogTransformer.XSL"
                logTransformer.CssFile = Application.StartupPath & "\LogTransformer.css"
                ' The stylesheet is copied to the temp folder that receives the HTML output,
                ' overwriting any earlier copy.
                If My.Computer.FileSystem.FileExists(logTransformer.CssFile) Then
                    My.Computer.FileSystem.CopyFile(logTransformer.CssFile, _
                                                    My.Computer.FileSystem.SpecialDirectories.Temp & "\LogTransformer.css", True)
                End If

                myLogPath = My.Computer.FileSystem.SpecialDirectories.Temp & "\19011973FEDITOR19011973.html"
                writer = New XmlTextWriter(myLogPath, System.Text.Encoding.UTF8)
                logTransformer.XslTransform(writer)
                ' Closed before the shell call so the HTML is complete when opened. The Finally
                ' block also closes it on the exception path.
                writer.Close()
                OpenShell("""" & myLogPath & """", AppWinStyle.NormalFocus, True)
            Else
                OpenShell("""" & myLogPath & """", AppWinStyle.NormalFocus, True)
            End If
        Catch ex As Exception
            ' Offers to put the message and stack trace on the clipboard.
            If MessageBox.Show("Si è verificata la seguente eccezione: " & ex.Message & vbCrLf & vbCrLf & _
                               "Si desidera memorizzare i dettagli negli appunti?", "ERRORE", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                My.Computer.Clipboard.SetText(ex.Message + vbCrLf + ex.StackTrace)
            End If
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A Nothing path becomes an empty string. With useexplorer, the path is passed to explorer.exe
    ''' as an argument, so it opens with its associated program.
    ''' </summary>
    Private Sub OpenShell(Optional ByVal path As String = Nothing, _
                            Optional ByVal style As Microsoft.VisualBasic.AppWinStyle = Microsoft.VisualBasic.AppWinStyle.NormalFocus, _
                            Optional ByVal useexplorer As Boolean = False)
        'apre il file col programma associato o con la path specifica
        path = If(path Is Nothing, "", path)
        If useexplorer Then
            Shell("explorer.exe " & path, style)
        Else
            Shell(path, style)
        End If
    End Sub

    ''' <summary>
    ''' Takes the text before the last dot, then its last underscore segment, case-insensitively.
    ''' For example, "C:\logs\app_threads.log" gives "C:\LOGS\APP_THREADS", then "THREADS", so the
    ''' result is True. "app_threads" with no dot also gives True, while "a_threads.b.log" yields
    ''' "B" and the result is False.
    ''' </summary>
    Protected Overridable Function CanFormat(ByVal s As String) As Boolean
        Dim result As Boolean = False
        If s IsNot Nothing Then
            Dim splitted() As String = s.Trim().ToUpper().Split("."c)
            If splitted.Length = 1 Then
                s = splitted(0)
            ElseIf splitted.Length > 1 Then
                s = splitted(splitted.Length - 2)
            Else
                s = ""
            End If
            If s <> "" Then
                splitted = s.Split("_"c)
                If splitted.Length > 0 Then
                    s = splitted(splitted.Length - 1)
                    If s = "THREADS" Then
                        result = True
                    End If
                End If
            End If
        End If
        Return result
    End Function

End Class
