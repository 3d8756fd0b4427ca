Imports Xunit

Namespace briraren

    Public Class dataTypeConverterTests

        <Fact>
        Public Sub cada_nombre_ofrecido_se_convierte_en_su_codigo_y_vuelve()
            Dim c As New dataTypeConverter
            ' The codes are not list positions: "entero", the first standard value, converts to
            ' 130.
            Assert.Equal(130, c.ConvertFrom("entero"))
            For Each nombre As String In c.GetStandardValues(Nothing)
                Dim codigo = c.ConvertFrom(nombre)
                ' An unknown name converts to 0, as the check further down shows, so a non-zero
                ' code means every listed name is known and then converts back to the same text.
                Assert.NotEqual(0, codigo)
                Assert.Equal(nombre, c.ConvertTo(codigo, GetType(String)))
            Next
            ' An integer passes through ConvertFrom unchanged, and a code with no name turns into
            ' "jkjkjk" instead of failing.
            Assert.Equal(7, c.ConvertFrom(7))
            Assert.Equal(0, c.ConvertFrom("otro"))
            Assert.Equal("jkjkjk", c.ConvertTo(999, GetType(String)))
        End Sub

        <Fact>
        Public Sub valores_estandar()
            Dim c As New dataTypeConverter
            Assert.True(c.GetStandardValuesSupported(Nothing))
            Dim valores = c.GetStandardValues(Nothing)
            ' The order of the list is fixed: 13 names, from "entero" at index 0 to "guid" at
            ' index 12.
            Assert.Equal(13, valores.Count)
            Assert.Equal("entero", valores(0))
            Assert.Equal("guid", valores(12))
        End Sub

    End Class

End Namespace
