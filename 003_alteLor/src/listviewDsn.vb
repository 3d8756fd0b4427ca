''
'Clase que deriva de ListViewItem con los datos del DSN
''
Public Class listviewDsn
    Inherits ListViewItem
    Public tipoBd As Integer 'Mysql, sql server, oracle
    ''' <summary>
    ''' String fields start empty rather than Nothing, so they can be read before being set.
    ''' </summary>
    Public database As String = ""
    Public driver As String = ""
    Public server As String = ""
    Public user As String = ""
    Public password As String = ""
End Class
