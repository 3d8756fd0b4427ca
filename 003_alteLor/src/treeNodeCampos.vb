Imports briraren
''
'Clase derivada de treeNodeEspecial, con datos del campo que representa
''
Public Class treeNodeCampos
    Inherits treeNodeEspecial
    ''' <summary>
    ''' Starts as a new campo, so it is never Nothing unless reassigned.
    ''' </summary>
    Public datosCampo As New briraren.campo
End Class
