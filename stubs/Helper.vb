' Stand-in for Artech.Helper, which can't be had: the table of a template's properties, by name.
Namespace Artech.Helper

    Public Class PropertyTable
        Inherits Dictionary(Of String, Object)
    End Class

End Namespace
