Imports briraren
''
'Clase derivada de treeNodeEspecial, con datos de la plantilla que representa
''
Public Class treeNodePlantillas
    Inherits treeNodeEspecial
    ''' <summary>
    ''' Starts as new datosPlantillas, so it is never Nothing unless reassigned.
    ''' </summary>
    Public datosPlantilla As New datosPlantillas
End Class
