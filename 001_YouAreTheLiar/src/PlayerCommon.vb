''' <summary>
''' Shared by the player and the editor, so both read and write one scenario format.
''' </summary>
Public Module PlayerCommon

    ''' <summary>
    ''' AES key of the scenario file (32 bytes, AES-256).
    ''' </summary>
    Public ReadOnly AesKey As Byte() = Text.Encoding.ASCII.GetBytes("URTheLiar-ScenarioFile-AES256Key")

    ''' <summary>
    ''' 画像のByte配列（ImageConverterで変換したもの）を画像に戻す
    ''' </summary>
    Public Function ByteArrayToImage(ByVal Bytes As Byte()) As Image
        Dim ic As New ImageConverter()
        Return CType(ic.ConvertFrom(Bytes), Image)
    End Function

    ''' <summary>
    ''' 難易度（0～4）を星で表す。0は★☆☆☆☆、4は★★★★★
    ''' </summary>
    Public Function ClassString(ByVal StageClass As Integer) As String
        Return New String("★"c, StageClass + 1) & New String("☆"c, 4 - StageClass)
    End Function

    ''' <summary>
    ''' 実績（0=未解答，1=不正解，2=正解）の表示文字列
    ''' </summary>
    Public Function StatString(ByVal Stat As Integer) As String
        Return {"未解答", "不正解", "正解"}(Stat)
    End Function

End Module
