''' <summary>
''' Reads a schema value that may be DBNull or Nothing as an Integer, a String or a Boolean; DBNull
''' and Nothing give 0, "" and False.
''' </summary>
Public Module sf

    Public Function Entero(ByVal valor As Object) As Integer
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return 0
        End If
        Return CInt(valor)
    End Function

    Public Function Cadena(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return ""
        End If
        Return valor.ToString
    End Function

    Public Function Bool(ByVal valor As Object) As Boolean
        If valor Is Nothing OrElse IsDBNull(valor) Then
            Return False
        End If
        Return CBool(valor)
    End Function

End Module
