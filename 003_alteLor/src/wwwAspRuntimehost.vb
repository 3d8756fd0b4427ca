''' <summary>
''' The type of ctes.host; nothing calls a member of it, so it has none.
''' </summary>
Public Class wwwAspRuntimehost
End Class
