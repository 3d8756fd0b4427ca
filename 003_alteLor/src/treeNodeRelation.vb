Imports briraren
''
'Clase derivada de treeNodeEspecial, con datos de la relación que representa
''
Public Class treeNodeRelation
    Inherits treeNodeEspecial
    ''' <summary>
    ''' Starts as a new foreignKey, so it is never Nothing unless reassigned.
    ''' </summary>
    Public relationData As New foreignKey
End Class
