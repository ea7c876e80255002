''' <summary>
''' Shows one line of dialogue by passing the speaker's image, the spoken text and the name straight
''' through to picVictim, txtSpeechContent and labName. No value is kept anywhere other than in
''' those members.
''' </summary>
Public Class SpeechLine
    Public Property VictimImage As Image
        Get
            Return Me.picVictim.Image
        End Get
        Set(value As Image)
            Me.picVictim.Image = value
        End Set
    End Property

    Public Property SpeechContent As String
        Get
            Return Me.txtSpeechContent.Text
        End Get
        Set(value As String)
            Me.txtSpeechContent.Text = value
        End Set
    End Property

    Public Property VictimName As String
        Get
            Return Me.labName.Text
        End Get
        Set(value As String)
            Me.labName.Text = value
        End Set
    End Property
End Class
