''' <summary>
''' Field kinds with explicit values: identifier, text and node.
''' </summary>
Public Enum eTipoCampo
    id = 0
    texto = 1
    nodo = 2
End Enum
