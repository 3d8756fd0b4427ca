Imports Xunit

''' <summary>
''' Each test rebuilds both tables first, so the MySQL schema reader is checked against a known
''' layout whatever earlier tests left in the database.
''' </summary>
Public Class dbUtilTests

    <Fact>
    Public Sub dbUtilMySql_lee_tablas_campos_y_claves()
        crearTablas()
        Dim dbu As New dbUtilMySql
        ' padre is set to a newDb because the log is read back below through CType(dbu.padre,
        ' newDb).rt1, and that cast throws for any other type.
        dbu.padre = New newDb
        Dim cnn = dbu.buscarConexion(1, database, usuario, clave, servidor, puerto)
        Assert.NotNull(cnn)

        ' The tables are read first, then the fields, and the results are checked on
        ' ctes.proyectoActual rather than on dbu.
        dbu.getTables(cnn, database, True)
        dbu.getFields(cnn, database, True)
        cnn.Close()

        Dim tablas = ctes.proyectoActual.tablas
        ' The tables come back in the order clientes, pedidos, so tablas(0) is clientes and
        ' tablas(1) is pedidos in the checks below.
        Assert.Equal({"clientes", "pedidos"}, tablas.Select(Function(t) t.nombre).ToArray())
        Assert.False(tablas(0).seleccionado)
        Dim clientes = tablas(0).campos
        Assert.Equal({"id", "nombre", "nota"}, clientes.Select(Function(c) c.nombre).ToArray())
        Assert.True(clientes(0).isKey)
        Assert.True(clientes(0).autoGenerado)
        Assert.Equal(briraren.dataTypes.dataType.entero, clientes(0).tipo)
        Assert.False(clientes(1).admiteNulos)
        Assert.Equal(40, clientes(1).lenght)
        Assert.Equal(briraren.dataTypes.dataType.varchar, clientes(1).tipo)
        Assert.True(clientes(2).admiteNulos)
        Assert.Equal(briraren.dataTypes.dataType.texto, clientes(2).tipo)
        Assert.Equal("id,nombre,nota", tablas(0).listaTodosLosCampos)
        Assert.Equal("nombre,nota", tablas(0).listaTodosLosCamposSinCamposClave)
        Assert.Equal("id", tablas(0).listaSoloCamposClave)
        ' For the one key id of type INT, the expected parameter list is "int idx ": the type, the
        ' key name with an x added, and a trailing space.
        Assert.Equal("int idx ", tablas(0).listaParametroCamposClave)
        Dim importe = tablas(1).campos(2)
        ' importe is DECIMAL(10,2), so it must read as decimalx with 2 decimals, while numero
        ' (BIGINT) must read as enteroLargo.
        Assert.Equal(briraren.dataTypes.dataType.decimalx, importe.tipo)
        Assert.Equal(2, importe.decimals)
        Assert.Equal(briraren.dataTypes.dataType.enteroLargo, tablas(1).campos(0).tipo)
        Dim log = CType(dbu.padre, newDb).rt1.Text
        Assert.Contains("Añadida tabla pedidos", log)
        Assert.Contains("Encontrado campo nota en la tabla clientes", log)
        Assert.Contains("Encontrado campo clave numero en la tabla pedidos", log)
    End Sub

End Class
