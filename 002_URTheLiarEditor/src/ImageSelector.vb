''' <summary>
''' Lets the user pick an image, copy it into the project's ".files" folder under a name not already
''' taken, and preview it. ProjName must be set before browsing or previewing, since it names the
''' folder and is passed to ImagePreview with FileName and ImageType.
''' </summary>
Public Class ImageSelector
    Public Property ProjName As String = ""
    Public Property FileName As String
        Get
            Return txtFileName.Text
        End Get
        Set(value As String)
            txtFileName.Text = value
        End Set
    End Property
    Public Property ImageType As Integer = ImageTypes.Title
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' An empty name skips the preview entirely.
        If Not String.IsNullOrEmpty(FileName) Then
            ImagePreview(ProjName, FileName, ImageType)
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        If ofdImageFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim SelectedFileName As String = ofdImageFile.FileName
            ' The free name is worked out before the copy, because File.Copy with two arguments
            ' refuses to overwrite an existing file.
            Dim SelectedFileSafeName As String = EnsureSafeFileName(ofdImageFile.SafeFileName)
            Dim dirNewProjFiles As String = IO.Path.Combine(Application.StartupPath, ProjectsFolder, ProjName & ".files")
            If Not IO.Directory.Exists(dirNewProjFiles) Then MkDir(dirNewProjFiles)
            IO.File.Copy(SelectedFileName, IO.Path.Combine(dirNewProjFiles, SelectedFileSafeName))
            ' The text box keeps only the bare stored name, not the original full path.
            txtFileName.Text = SelectedFileSafeName
        End If
    End Sub

    Private Function EnsureSafeFileName(FileName As String) As String
        Dim res As String = FileName 'まずは無改造
        ' The name must contain a dot; with none, LastIndexOf gives -1 and Substring throws.
        Dim ext As String = FileName.Substring(FileName.LastIndexOf(".")) '元ファイルの拡張子
        Dim pa As String = GetFullPathOfProjFiles(ProjName, FileName) 'respのフルパス
        Dim c As Integer = 0
        'respが存在するならば
        While IO.File.Exists(pa)
            'respを改造する
            res = FileName.Substring(0, FileName.LastIndexOf(".")) & "[" & c.ToString & "]" & ext
            pa = GetFullPathOfProjFiles(ProjName, res)
            c += 1
        End While
        'この時点で「respはStageのフォルダに存在しない」ことが保証されている
        Return res
    End Function
End Class
