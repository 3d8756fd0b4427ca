Imports briraren
''
'Clase derivada de TreeNode, que representa los tipos de elementos que se quieren mostrar
''
Public Class treeNodeEspecial
    Inherits TreeNode

    Public tipoCampo As tipos
    ''
    'Tipos posibles
    ''
    Enum tipos

        ''' <summary>
        ''' Numbering starts at 1, so an unset tipoCampo, which is 0, matches no member.
        ''' </summary>
        tabla = 1
        campo
        plantilla
        directorio
        foreignKey
        plantillaEstatica
        snippet
    End Enum
End Class
