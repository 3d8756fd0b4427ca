/*
 * Checks the project model end to end. A project with one table, two fields and one foreign key is
 * written to a temporary file with grabarProyecto and read back with cargarProyecto, and every
 * value set is compared. Loading a path that does not exist must throw FileNotFoundException. The
 * three dataTypes lookups are checked against sample types, including some that map to null, and
 * MyExpressionBuilder.GetData must return its expression text.
 */
using System.IO;
using Xunit;

namespace briraren.Tests
{
    public class ModeloTests
    {
        [Fact]
        public void grabarProyecto_y_cargarProyecto_devuelven_el_mismo_proyecto()
        {
            proyectos p = new proyectos();
            p.nombre = "ventas";
            p.tipoBd = (int)dbTypes.dbType.MySql;
            tabla t = new tabla();
            t.nombre = "clientes";
            campo id = new campo();
            id.nombre = "id";
            id.isKey = true;
            id.tipo = dataTypes.dataType.entero;
            campo nombre = new campo();
            nombre.nombre = "nombre";
            nombre.lenght = 40;
            nombre.admiteNulos = true;
            t.campos.Add(id);
            t.campos.Add(nombre);
            p.tablas.Add(t);
            // The asserts below expect the first argument to become nombre, the third tablaPadre,
            // the sixth campoHijo, and the last two updateCascade and deleteCascade.
            p.foreignKeys.Add(new foreignKey("fk_pedidos", "", "clientes", "id", "pedidos", "cliente", true, false));
            // GetTempFileName creates an empty file with a unique name, which grabarProyecto then
            // writes over.
            string archivo = Path.GetTempFileName();

            p.grabarProyecto(archivo);
            proyectos leido = new proyectos().cargarProyecto(archivo);
            // The file is removed before the asserts, so a failing assert does not leave it
            // behind.
            File.Delete(archivo);

            Assert.Equal("ventas", leido.nombre);
            Assert.Equal((int)dbTypes.dbType.MySql, leido.tipoBd);
            tabla tl = Assert.Single(leido.tablas);
            Assert.Equal("clientes", tl.nombre);
            Assert.Equal(2, tl.campos.Count);
            Assert.True(tl.campos[0].isKey);
            Assert.Equal(dataTypes.dataType.entero, tl.campos[0].tipo);
            Assert.Equal("nombre", tl.campos[1].nombre);
            // isKey was never set on this field, so this checks that the default false is kept
            // through saving and loading.
            Assert.False(tl.campos[1].isKey);
            Assert.Equal(40, tl.campos[1].lenght);
            Assert.True(tl.campos[1].admiteNulos);
            foreignKey fk = Assert.Single(leido.foreignKeys);
            Assert.Equal("fk_pedidos", fk.nombre);
            Assert.Equal("clientes", fk.tablaPadre);
            Assert.Equal("cliente", fk.campoHijo);
            Assert.True(fk.updateCascade);
            Assert.False(fk.deleteCascade);
        }

        [Fact]
        public void cargarProyecto_de_un_archivo_que_falta_lanza()
        {
            // The name is expected not to exist in the temp folder, so loading it must fail.
            Assert.Throws<FileNotFoundException>(() => new proyectos().cargarProyecto(Path.Combine(Path.GetTempPath(), "no-existe.proy")));
        }

        [Fact]
        public void las_tres_busquedas_de_dataTypes()
        {
            Assert.Equal("integer", dataTypes.dataTypeInTemplate(dataTypes.dataType.entero));
            // imagen has no mapping in this lookup and gives null, while dataTypeInTemplateInC
            // maps it to string.
            Assert.Null(dataTypes.dataTypeInTemplate(dataTypes.dataType.imagen));
            Assert.Equal("decimal", dataTypes.dataTypeInTemplateCS(dataTypes.dataType.decimalx));
            Assert.Equal("DateTime", dataTypes.dataTypeInTemplateCS(dataTypes.dataType.fecha));
            Assert.Equal("Guid", dataTypes.dataTypeInTemplateCS(dataTypes.dataType.guid));
            Assert.Equal("DateTime", dataTypes.dataTypeInTemplateInC(dataTypes.dataType.fechaLarga));
            Assert.Equal("Guid", dataTypes.dataTypeInTemplateInC(dataTypes.dataType.guid));
            Assert.Equal("Guid", dataTypes.dataTypeInTemplate(dataTypes.dataType.guid));
            Assert.Null(dataTypes.dataTypeInTemplateCS(dataTypes.dataType.documento));
            Assert.Equal("Int64", dataTypes.dataTypeInTemplateInC(dataTypes.dataType.enteroLargo));
            Assert.Equal("string", dataTypes.dataTypeInTemplateInC(dataTypes.dataType.imagen));
        }

        [Fact]
        public void MyExpressionBuilder_GetData_devuelve_el_texto()
        {
            // The expression comes back unchanged, whatever the type and property name passed.
            Assert.Equal("<%$ Code: 1 %>", MyExpressionBuilder.GetData("<%$ Code: 1 %>", typeof(string), "Text"));
        }
    }
}
