''' <summary>
''' Pairs a display text with an identifier. ToString returns the text, so a list control holding
''' these objects shows that text. The id is passed in as a Long and stored as its string form.
''' </summary>
Public Class cNodoBox
    Dim dataText As String
    Dim dataId As String

    Public Property text() As String
        Get
            Return dataText
        End Get
        Set(ByVal Value As String)
            dataText = Value
        End Set
    End Property


    Public Property id() As String
        Get
            Return dataId
        End Get
        Set(ByVal Value As String)
            dataId = Value
        End Set
    End Property

    Public Sub New(ByVal tmpTexto As String, ByVal tmpId As Long)
        dataText = tmpTexto
        dataId = tmpId
    End Sub


    Overrides Function ToString() As String
        Return dataText
    End Function

End Class
