''' <summary>
''' Shows an image file in a window sized so that the picture area equals the requested Size.
''' </summary>
Public Class PreviewImage
    Public Sub New(FilePath As String, Size As Size)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Text = IO.Path.GetFileName(FilePath)
        LoadImage(FilePath, Size)
    End Sub
    Private Sub LoadImage(FilePath As String, Size As Size)
        Dim img As Image = Image.FromFile(FilePath)
        ' The border is measured as form size minus picture size. For example, a form 300 wide
        ' with a picture 280 wide gives 20, so a Size width of 640 makes the form 660.
        Dim WinSubW As Integer = Width - picMain.Width
        Dim WinSubH As Integer = Height - picMain.Height
        Width = Size.Width + WinSubW
        Height = Size.Height + WinSubH
        picMain.Image = img
    End Sub
    Private Sub PreviewImage_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The picture keeps its file open until it is disposed.
        picMain.Image.Dispose()
    End Sub
End Class
