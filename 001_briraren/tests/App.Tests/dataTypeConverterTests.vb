Imports Xunit

Namespace briraren

    Public Class dataTypeConverterTests

        <Fact>
        Public Sub entero_se_convierte_en_130_y_vuelve()
            Dim c As New dataTypeConverter
            Assert.Equal(130, c.ConvertFrom("entero"))
            Assert.Equal(0, c.ConvertFrom("doble"))
            Assert.Equal("entero", c.ConvertTo(130, GetType(String)))
            Assert.Equal("jkjkjk", c.ConvertTo(7, GetType(String)))
        End Sub

        <Fact>
        Public Sub valores_estandar()
            Dim c As New dataTypeConverter
            Assert.True(c.GetStandardValuesSupported(Nothing))
            Dim valores = c.GetStandardValues(Nothing)
            Assert.Equal(13, valores.Count)
            Assert.Equal("entero", valores(0))
            Assert.Equal("guid", valores(12))
        End Sub

    End Class

End Namespace
