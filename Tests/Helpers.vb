Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the programs' forms as a user would, and writes the files they read.
''' </summary>
Public Module Helpers

    ''' <summary>
    ''' Runs Act on the first visible form of type T as soon as it shows. It polls from a timer, so
    ''' it also runs inside the message loop of a modal dialog that the test opened. Stopping the
    ''' timer it returns cancels it.
    ''' </summary>
    Public Function WhenShown(Of T As Form)(Act As Action(Of T), Optional Match As Func(Of T, Boolean) = Nothing) As Timer
        Dim tm As New Timer With {.Interval = 20}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso (Match Is Nothing OrElse Match(x)))
                                If f Is Nothing Then Return
                                tm.Stop()
                                Act(f)
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Clicks the button with this text somewhere on the form (MsgBox, InputBox).</summary>
    Public Sub ClickButton(Parent As Control, Text As String)
        For Each c As Control In Parent.Controls
            If TypeOf c Is Button AndAlso c.Text = Text Then CType(c, Button).PerformClick() : Return
            ClickButton(c, Text)
        Next
    End Sub

    ''' <summary>Answers the next MsgBox with the button of this text; Seen counts the boxes.</summary>
    Public Sub AnswerMsgBox(Text As String, Optional Seen As List(Of String) = Nothing)
        WhenShown(Of Form)(Sub(f)
                               If Seen IsNot Nothing Then Seen.Add(f.Text)
                               ClickButton(f, Text)
                           End Sub, Function(f) f.GetType.Name = "MessageBoxForm")
    End Sub

    ''' <summary>Types the answer into the next InputBox and presses OK, or Cancel for Nothing.</summary>
    Public Sub AnswerInputBox(Answer As String)
        WhenShown(Of Form)(Sub(f)
                               If Answer Is Nothing Then ClickButton(f, "Cancel") : Return
                               f.Controls.OfType(Of TextBox).Single.Text = Answer
                               ClickButton(f, "OK")
                           End Sub, Function(f) f.GetType = GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any)
    End Sub

    ''' <summary>
    ''' Types a full path as the file name of this open or save dialog when it next shows, and confirms
    ''' it. The dialog starts in the path's folder: Mono's starts in the folder it last used, kept in
    ''' ~/.mono, and refuses any name while that folder is gone.
    ''' </summary>
    Public Sub AnswerFileDialog(Dialog As FileDialog, FullPath As String)
        Dialog.InitialDirectory = IO.Path.GetDirectoryName(FullPath)
        WhenShown(Of Form)(Sub(f)
                               ' Mono's dialog makes the pictures' thumbnails on a thread that waits on this
                               ' one, and closing it before they are made hangs; so the answer waits a little.
                               Dim tm As New Timer With {.Interval = 500}
                               AddHandler tm.Tick, Sub()
                                                       tm.Stop()
                                                       f.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FullPath
                                                       ClickButton(f, "Open")
                                                       ClickButton(f, "Save")
                                                   End Sub
                               tm.Start()
                           End Sub, Function(f) f.GetType.Name = "DialogForm")
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a PictureBox.</summary>
    Public Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Presses and releases a key on the form.</summary>
    Public Sub PressKey(f As Form, Key As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Key)})
    End Sub

    ''' <summary>An empty folder beside the entry exe, as the programs find them.</summary>
    Public Function EmptyFolder(Name As String) As String
        Dim dir = IO.Path.Combine(Application.StartupPath, Name)
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Writes a scenario through Scenario.Save into the Scenarios folder: stages S1, S2, ... with the
    ''' witnesses SnV1 to SnV3 and one statement each; the liar is SnV2. No pictures.
    ''' </summary>
    Public Function SaveScenario(FileName As String, Title As String, Optional Stages As Integer = 2) As YouAreTheLiar.Scenario
        Dim sc As New YouAreTheLiar.Scenario
        With sc.DataSet
            .Tables("scenario_info").Rows.Add(Title, "作者" & Title, "コメント" & Title, Nothing)
            For s = 1 To Stages
                .Tables("stages").Rows.Add("S" & s, s, "問題" & s, s - 1, Nothing, "導入" & s, "S" & s & "V2", "解説" & s, Nothing)
                For v = 1 To 3
                    .Tables("victims").Rows.Add("S" & s, "S" & s & "V" & v, v, "人物" & s & v, Nothing)
                    .Tables("speeches").Rows.Add("S" & s, v, "S" & s & "V" & v, "発言" & s & v)
                Next
            Next
        End With
        IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, "Scenarios"))
        sc.Save(IO.Path.Combine(Application.StartupPath, "Scenarios", FileName))
        Return sc
    End Function

    ''' <summary>The bytes of a PNG picture of this size.</summary>
    Public Function PngBytes(Width As Integer, Height As Integer) As Byte()
        Using bmp As New Bitmap(Width, Height), ms As New IO.MemoryStream
            bmp.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray
        End Using
    End Function

    ''' <summary>The texts of a list view, a row each.</summary>
    Public Function Rows(List As ListView) As String()()
        Return List.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray).ToArray
    End Function

    ''' <summary>
    ''' The arguments that F1 passes to the help viewer while Press runs: MONO_HELP_VIEWER names a
    ''' script that writes each argument it gets into a log.
    ''' </summary>
    Public Function HelpViewerArguments(Count As Integer, Press As Action) As String()
        Dim log = IO.Path.Combine(Application.StartupPath, "help.log")
        Dim script = IO.Path.Combine(Application.StartupPath, "record-help.sh")
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & log & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        IO.File.Delete(log)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", script)
        Press()
        Dim lines As String() = {}
        For i = 1 To 100
            If IO.File.Exists(log) Then lines = IO.File.ReadAllLines(log)
            If lines.Length >= Count Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return lines.OrderBy(Function(l) l).ToArray
    End Function

    ''' <summary>The pages of the YouAreTheLiar.chm beside the exe, read with extract_chmLib.</summary>
    Public Function HelpFilePages() As String()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "chm-" & Guid.NewGuid.ToString)
        Dim extract = Process.Start(New ProcessStartInfo("extract_chmLib", """" & IO.Path.Combine(Application.StartupPath, "YouAreTheLiar.chm") & """ """ & dir & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        extract.StandardOutput.ReadToEnd()
        extract.WaitForExit()
        Return IO.Directory.GetFiles(dir, "*.html").Select(Function(f) IO.Path.GetFileName(f)).ToArray
    End Function

End Module
