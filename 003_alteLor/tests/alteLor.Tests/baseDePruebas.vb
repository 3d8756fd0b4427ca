Imports System.Runtime.ExceptionServices
Imports MySql.Data.MySqlClient
Imports Xunit

' The forms share one display and ctes.proyectoActual, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test database, read from the environment with defaults for this machine, and the two
''' tables the tests read back.
''' </summary>
Friend Module baseDePruebas
    Public ReadOnly servidor As String = ajuste("BACKEND_DB_HOST", "127.0.0.1")
    Public ReadOnly puerto As String = ajuste("BACKEND_DB_PORT", "3306")
    Public ReadOnly usuario As String = ajuste("BACKEND_DB_USER", "backend")
    Public ReadOnly clave As String = ajuste("BACKEND_DB_PASSWORD", "backend")
    Public ReadOnly database As String = ajuste("BACKEND_DB_NAME", "backend_test")

    Private Function ajuste(ByVal nombre As String, ByVal porDefecto As String) As String
        Dim valor As String = Environment.GetEnvironmentVariable(nombre)
        Return If(String.IsNullOrEmpty(valor), porDefecto, valor)
    End Function

    ''' <summary>
    ''' Opens the connection as newDb does, through dbUtilMySql.
    ''' </summary>
    Public Sub crearTablas()
        Using cnn = New dbUtilMySql().buscarConexion(1, database, usuario, clave, servidor, puerto)
            Dim sql As String = "DROP TABLE IF EXISTS pedidos, clientes; " & _
                "CREATE TABLE clientes (id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre VARCHAR(40) NOT NULL, nota TEXT NULL); " & _
                "CREATE TABLE pedidos (numero BIGINT NOT NULL PRIMARY KEY, cliente INT NOT NULL, importe DECIMAL(10,2) NULL)"
            Call New MySqlCommand(sql, cnn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' An empty proyectos folder beside the program.
    ''' </summary>
    Public Sub vaciarProyectos()
        If IO.Directory.Exists(util.ubicacionProyectos) Then
            IO.Directory.Delete(util.ubicacionProyectos, True)
        End If
        IO.Directory.CreateDirectory(util.ubicacionProyectos)
    End Sub

    ''' <summary>
    ''' Runs abrir, which shows a T modally, and drives that dialog with accion from inside its
    ''' modal loop. The dialog is closed afterwards, and what accion threw is thrown here.
    ''' </summary>
    Public Sub conDialogo(Of T As Form)(ByVal abrir As Action, ByVal accion As Action(Of T))
        Dim fallo As ExceptionDispatchInfo = Nothing
        Dim alAbrirse As EventHandler = Nothing
        alAbrirse = Sub(s, e)
                        RemoveHandler Application.Idle, alAbrirse
                        Try
                            accion(Application.OpenForms.OfType(Of T)().First())
                        Catch ex As Exception
                            fallo = ExceptionDispatchInfo.Capture(ex)
                        Finally
                            For Each dialogo As T In Application.OpenForms.OfType(Of T)().ToList()
                                dialogo.Close()
                            Next
                        End Try
                    End Sub
        AddHandler Application.Idle, alAbrirse
        abrir()
        If fallo IsNot Nothing Then
            fallo.Throw()
        End If
    End Sub
End Module
