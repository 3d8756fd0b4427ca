Imports briraren
''
'Clase derivada de treeNodeEspecial, con datos de la tabla que representa
''
Public Class treeNodeTabla
    Inherits treeNodeEspecial
    ''' <summary>
    ''' Starts as an empty tabla, so it is never Nothing unless reassigned.
    ''' </summary>
    Public datosTabla As New tabla
End Class
