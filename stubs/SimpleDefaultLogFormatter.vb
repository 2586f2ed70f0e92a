' Stand-in for the formatter of the logging library that writes these logs, which can't be had:
' it reads the log files into XML (one element per file, one per line) and applies an XSLT to it.
Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl

Namespace com.renreto.thermfw.dotnet.crr.logger.samples

    Public Class SimpleDefaultLogFormatter

        Public Property Files As List(Of String)
        Public Property XslFile As String
        Public Property CssFile As String

        Public Sub XslTransform(ByVal writer As XmlWriter)
            Dim document As New XmlDocument()
            Dim root As XmlElement = document.AppendChild(document.CreateElement("logs"))
            For Each path As String In Files
                Dim file As XmlElement = root.AppendChild(document.CreateElement("file"))
                file.SetAttribute("path", path)
                For Each line As String In System.IO.File.ReadAllLines(path)
                    file.AppendChild(document.CreateElement("line")).InnerText = line
                Next
            Next
            Dim transform As New XslCompiledTransform()
            Using stream As Stream = System.IO.File.OpenRead(XslFile), reader As XmlReader = XmlReader.Create(stream)
                transform.Load(reader)
            End Using
            transform.Transform(document, writer)
        End Sub

    End Class

End Namespace
