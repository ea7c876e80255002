Imports System.Text.RegularExpressions

''' <summary>
''' Stand-in for the HTML Help viewer, a Windows host program these machines lack. Under Mono,
''' Help.ShowHelp starts the program named by MONO_HELP_VIEWER with the one argument
''' "file::/topic". This one extracts that .chm file with extract_chmLib (Debian's libchm-bin)
''' and shows the topic page's title and text in a window.
''' </summary>
Module HelpViewer

    Sub Main(Args As String())
        Dim parts = Args(0).Split({"::"}, 2, StringSplitOptions.None)
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "helpviewer-" & Process.GetCurrentProcess.Id)
        Dim extract = Process.Start(New ProcessStartInfo("extract_chmLib", """" & IO.Path.GetFullPath(parts(0)) & """ """ & dir & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        extract.StandardOutput.ReadToEnd()
        extract.WaitForExit()
        Dim html = IO.File.ReadAllText(IO.Path.Combine(dir, parts(1).TrimStart("/"c)))
        IO.Directory.Delete(dir, True)

        Dim title = Regex.Match(html, "<title>(.*?)</title>", RegexOptions.Singleline).Groups(1).Value
        Dim body = Regex.Replace(html, "<title>.*?</title>", "", RegexOptions.Singleline)
        body = Regex.Replace(body, "</(p|h\d|li|div)>|<br\s*/?>", vbCrLf & vbCrLf, RegexOptions.IgnoreCase)
        body = Net.WebUtility.HtmlDecode(Regex.Replace(body, "<[^>]*>", "")).Trim()

        Dim page As New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(8),
                                    .Text = Regex.Replace(body, "\s*\n\s*\n\s*", vbCrLf & vbCrLf)}
        Dim viewer As New Form With {.Text = title, .ClientSize = New Size(480, 320)}
        viewer.Controls.Add(page)
        Application.Run(viewer)
    End Sub

End Module
