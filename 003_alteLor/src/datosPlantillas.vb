''' <summary>
''' Groups related string settings for a template as a plain data holder with no behaviour of its
''' own. Every backing field starts as an empty string, so a property that is never set returns an
''' empty string rather than Nothing. Each setter stores whatever it is given, without checking or
''' trimming it. No setter reads or changes any of the other values, so callers must keep them
''' consistent with each other.
''' </summary>
Public Class datosPlantillas
    Private s_archivo As String = ""

    Public Property archivo() As String
        Get
            Return s_archivo
        End Get
        Set(ByVal Value As String)
            s_archivo = Value
        End Set
    End Property

    Private s_nombrePlantilla As String = ""

    Public Property nombrePlantilla() As String
        Get
            Return s_nombrePlantilla
        End Get
        Set(ByVal Value As String)
            s_nombrePlantilla = Value
        End Set
    End Property

    Private s_tipoSolucion As String = ""

    Public Property tipoSolucion() As String
        Get
            Return s_tipoSolucion
        End Get
        Set(ByVal Value As String)
            s_tipoSolucion = Value
        End Set
    End Property

    Private s_nombrePagina As String = ""

    Public Property nombrePagina() As String
        Get
            Return s_nombrePagina
        End Get
        Set(ByVal Value As String)
            s_nombrePagina = Value
        End Set
    End Property

    Private s_extensionSalida As String = ""

    Public Property extensionSalida() As String
        Get
            Return s_extensionSalida
        End Get
        Set(ByVal Value As String)
            s_extensionSalida = Value
        End Set
    End Property

    Private s_directorioArchivo As String = ""

    Public Property directorioArchivo() As String
        Get
            Return s_directorioArchivo
        End Get
        Set(ByVal Value As String)
            s_directorioArchivo = Value
        End Set
    End Property

End Class
