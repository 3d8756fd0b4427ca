' Shared helpers for the application: folder paths built from the executable's folder or the
' user's documents folder, an OLE DB connection factory keyed by engine number, a dialog-driven
' builder of T-SQL variable declarations for the current project's tables, listing the engine
' names in a ListBox, reading the OS serial number through WMI, and text-file and path-splitting
' routines. Path and file helpers report failure by returning an empty string or False instead of
' throwing.
Imports System.Management
Imports briraren

Public Class util

  ''' <summary>
  ''' Each folder property combines a fixed relative name with Application.StartupPath, so it
  ''' resolves next to the executable rather than against the current directory.
  ''' </summary>
  Public Shared ReadOnly Property ubicacionPlantillas() As String
    Get
      Dim ubicacion As String

      ubicacion = System.IO.Path.Combine(Application.StartupPath, "plantillas")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property ubicacionPaquetes() As String
    Get
      Dim ubicacion As String

      ubicacion = System.IO.Path.Combine(Application.StartupPath, "packets")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property ubicacionProyectos() As String
    Get
      Dim ubicacion As String

      ubicacion = System.IO.Path.Combine(Application.StartupPath, "proyectos")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property ubicacionClasesBase() As String
    Get
      Dim ubicacion As String

      ubicacion = System.IO.Path.Combine(Application.StartupPath, "clases")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property ubicacionSoluciones() As String
    Get
      Dim ubicacion As String

      ' Path.Combine keeps the forward slash in the second part as written, and Windows accepts
      ' mixed separators.
      ubicacion = System.IO.Path.Combine(Application.StartupPath, "plantillas/solutions")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property staticSolutionsDirectory() As String
    Get
      Dim ubicacion As String

      ubicacion = System.IO.Path.Combine(Application.StartupPath, "static/solutions")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property ubicacionTemplatesForFields() As String
    Get
      Dim ubicacion As String

      ubicacion = System.IO.Path.Combine(Application.StartupPath, "templatesForFields")

      Return ubicacion
    End Get
  End Property

  Public Shared ReadOnly Property BinLocation() As String
    Get
      Return Application.StartupPath
    End Get
  End Property

  ''' <summary>
  ''' Per-user data lives in the user's documents folder under the product name, apart from the
  ''' install folder.
  ''' </summary>
  Public Shared ReadOnly Property DataLocation() As String
    Get
      Return System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Application.ProductName)
    End Get
  End Property

  ''' <summary>
  ''' Opens and returns a connection chosen by tipoBd: text files, Excel, Access over OLE DB, SQL
  ''' Server or MySQL. Any other value leaves the string empty, so Open fails and the result is
  ''' Nothing.
  ''' </summary>
  Public Shared Function buscarConexion(ByVal tipoBd As Integer, ByVal directorio As String, ByVal usuario As String, ByVal clave As String, ByVal servidor As String) As System.Data.OleDb.OleDbConnection

    Dim connectionString As String = ""
    Dim objConnection As New System.Data.OleDb.OleDbConnection

    Select Case tipoBd
      Case dbTypes.dbType.TextCsv
        ' For Jet text access the Data Source is a folder whose files act as tables. HDR=Yes takes
        ' the first row as column names, and IMEX=1 reads mixed columns as text.
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & directorio & ";Extended Properties=""text;HDR=Yes;IMEX=1"""
      Case dbTypes.dbType.Excel
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & directorio & ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""
      Case dbTypes.dbType.Access_OleDb
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & directorio & ";User Id=" & usuario & ";Password=" & clave & ";"
      Case dbTypes.dbType.SqlServer
        ' The directorio argument serves as the SQL Server catalog name here rather than as a
        ' path.
        connectionString = "Provider=sqloledb;Data Source= " & servidor & " ;Initial Catalog=" & directorio & ";User ID=" & usuario & ";Password=" & clave & ""
      Case dbTypes.dbType.MySql
        ' Only servidor is used in this case. The directorio, usuario and clave arguments play no
        ' part.
        connectionString = "Provider=MySQLProv;Data Source:server=" & servidor & ";DB=pandora;"
    End Select

    objConnection.ConnectionString = connectionString

    Try
      objConnection.Open()
      Return objConnection

    Catch objException As System.Exception
      MsgBox("Conexión fallida")
      Return Nothing
    End Try

  End Function

  Public Shared Sub tSql()
    Dim campos As New ArrayList
    Dim csql As New Text.StringBuilder

    ' Each selected table opens the seleccionarCampos dialog modally. ShowDialog blocks until it
    ' closes, and only then is camposSeleccionados read.
    For Each miTabla As briraren.tabla In ctes.proyectoActual.tablas
      If miTabla.seleccionado Then
        Dim s As New seleccionarCampos
        s.tabla = miTabla
        s.ShowDialog()
        If s.camposSeleccionados.Count > 0 Then
          campos = s.camposSeleccionados
          For Each c As briraren.campo In campos
            ' Every chosen field is declared as INT whatever its type. A field named edad yields
            ' "DECLARE @varedad INT".
            csql.Append("DECLARE @var" & c.nombre & " INT")
            csql.Append(vbCrLf)
          Next
        Else
          MsgBox("Selecciona algun campo..")
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released
        ' explicitly.
        s.Dispose()
        s = Nothing
      End If
    Next
  End Sub

  ''' <summary>
  ''' Fills the list with the names of briraren.dbTypes.dbType in their order, so that an item's
  ''' position is the engine's number.
  ''' </summary>
  Public Shared Sub fillObjectWithEnum(ByVal lista As ListBox)
    lista.Items.AddRange([Enum].GetNames(GetType(dbTypes.dbType)))
  End Sub

  Shared Function nSerie() As String
    Try
      Dim objMOS As ManagementObjectSearcher = New ManagementObjectSearcher( _
         New ObjectQuery("SELECT * FROM Win32_OperatingSystem"))
      Dim colObjects As ManagementObjectCollection = objMOS.Get()
      Dim objMO As ManagementObject
      ' Only the first WMI result is read. If the query returns none, the loop ends with no
      ' explicit Return and VB yields Nothing.
      For Each objMO In colObjects
        Return CStr(objMO.Item("SerialNumber"))
      Next
    Catch ex As Exception
      Return ""
    End Try
  End Function

#Region "Operaciones con archivos"
  Public Shared Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
    Dim strContents As String
    Dim objReader As System.IO.StreamReader

    Try
      objReader = New System.IO.StreamReader(FullPath)
      strContents = objReader.ReadToEnd()
      objReader.Close()
      Return strContents
    Catch Ex As Exception
      ' On any failure the caller gets the exception message through the ByRef ErrInfo and an
      ' empty string back, so an empty file and a failed read look the same apart from ErrInfo.
      ErrInfo = Ex.Message
      Return ""
    End Try
  End Function

  Public Shared Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
    Dim bAns As Boolean = False
    Dim objReader As System.IO.StreamWriter

    Try
      ' StreamWriter with only a path overwrites an existing file. The function returns True only
      ' once Write and Close both succeed.
      objReader = New System.IO.StreamWriter(FullPath)
      objReader.Write(strData)
      objReader.Close()
      bAns = True
    Catch Ex As Exception
      ErrInfo = Ex.Message
    End Try

    Return bAns
  End Function

  Shared Function nombreDirectorio(ByVal directorio As String) As String
    ' Only backslashes split the path. "C:\a\b" gives "b", and a trailing backslash gives "".
    Dim miLinea() As String = directorio.Split("\"c)
    Return miLinea(miLinea.Length - 1)
  End Function

  Shared Function soloNombreArchivo(ByVal archivo As String) As String
    Try
      Dim nombre As String
      Dim miLinea() As String = archivo.Split("\"c)
      nombre = miLinea(miLinea.Length - 1)

      Dim miArchivo() As String = nombre.Split("."c)

      ' Takes the second-to-last dot piece of the last segment. "C:\x\report.txt" gives "report",
      ' and "report.v1.txt" gives "v1". A name without a dot indexes -1, throws, and returns "".
      Return miArchivo(miArchivo.Length - 2)
    Catch
      Return ""
    End Try
  End Function

  Shared Function soloExtensionArchivo(ByVal archivo As String) As String
    Try
      Dim nombre As String
      Dim miLinea() As String = archivo.Split("\"c)
      nombre = miLinea(miLinea.Length - 1)

      Dim miArchivo() As String = nombre.Split("."c)

      ' Returns the piece after the first dot. "a.txt" gives "txt", and "a.b.txt" gives "b". A
      ' name without a dot throws and returns "".
      Return miArchivo(1)
    Catch
      Return ""
    End Try
  End Function
#End Region

End Class
