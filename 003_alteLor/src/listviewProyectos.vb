Imports briraren
''
'Clase derivada de ListViewItem con datos del proyecto que representa
''
Public Class listViewProyectos
    Inherits ListViewItem
    ''' <summary>
    ''' Starts as a new proyectos object, so it is never Nothing unless reassigned.
    ''' </summary>
    Public datosProyecto As New proyectos
End Class
