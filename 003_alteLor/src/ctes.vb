''' <summary>
''' Holds program-wide shared state, including a current project instance that is created when the
''' module initializes.
''' </summary>
Module ctes
    Public host As wwwAspRuntimehost
    Public extensionProyectos As String = "proy"
    Public updateProyecto As Boolean = False
    Public proyectoActual As briraren.proyectos = New briraren.proyectos      'Proyecto actual
End Module
