''' <summary>
''' Adds no members, so nodes of this class differ only by type.
''' </summary>
Public Class treeNodeDirectorios
    Inherits treeNodeEspecial


End Class
