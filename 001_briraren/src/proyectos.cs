using System;
using System.IO;
using System.Xml.Serialization;

namespace briraren
{
    /// <summary>
    /// Clase proyecto , incluye las configuraciones y los datos asociados a nuestro proyecto
    /// </summary>
    /// <remarks>
    /// Esta clase contiene la referencia de las bases de datos que se acceden, su última ruta, los usuarios y 
    /// carácteristicas de acceso a las mismas.
    /// </remarks>
    [Serializable()]
    [XmlInclude(typeof(tablaCollection))]
    [XmlInclude(typeof(campo))]
    [XmlInclude(typeof(foreignKeyCollection))]
    [XmlInclude(typeof(tabla))]
    [XmlInclude(typeof(foreignKey))]
    public class proyectos
    {
        /// <summary>
        /// The XmlInclude attributes list the types reachable from this class so XmlSerializer
        /// knows them up front.
        /// </summary>
        private int s_idProyectos;
        private string s_nombre;
        private string s_directorioAplicacion;
        private string s_database;
        private string s_archivo;
        private string s_usuario;
        /// <summary>
        /// Holds the database password as plain text in a public property, so it goes out with any
        /// serialized copy of the project.
        /// </summary>
        private string s_clave;
        private string s_servidor;
        private string s_nombreDns;
        private tablaCollection s_tablas;
        private foreignKeyCollection s_ForeignKeys;
        /// <summary>
        /// Has no initializer, so it is 0 and maps to dbType.SqlServer, the first enum member.
        /// </summary>
        private int s_tiposBd;

        /// <summary>
        /// Constructo básico de la clase
        /// </summary>
        public proyectos()
        {
            this.s_idProyectos = 0;
            this.s_nombre = "";
            this.s_directorioAplicacion = "";
            this.s_database = "";
            this.s_archivo = "";
            this.s_usuario = "";
            this.s_clave = "";
            this.s_servidor = "";
            this.s_nombreDns = "";
            this.s_tablas = new tablaCollection();
            this.s_ForeignKeys = new foreignKeyCollection();
        }
        /// <summary>
        /// Nombre del proyecto
        /// </summary>
        public string nombre
        {
            get { return this.s_nombre; }
            set { this.s_nombre = value; }
        }
        /// <summary>
        /// Tipo de la base de datos
        /// </summary>
        public int tipoBd
        {
            get { return this.s_tiposBd; }
            set { this.s_tiposBd = value; }
        }
        /// <summary>
        /// directoriodonde se desarrolla la aplicación
        /// </summary>
        public string directorioAplicacion
        {
            get { return this.s_directorioAplicacion; }
            set { this.s_directorioAplicacion = value; }
        }
        /// <summary>
        /// Nombre de la base de datos
        /// </summary>
        public string database
        {
            get { return this.s_database; }
            set { this.s_database = value; }
        }
        /// <summary>
        /// Archivo donde se encuentra la base de datos
        /// </summary>
        public string archivo
        {
            get { return this.s_archivo; }
            set { this.s_archivo = value; }
        }
        /// <summary>
        /// Usuario de la base de datos
        /// </summary>
        public string usuario
        {
            get { return this.s_usuario; }
            set { this.s_usuario = value; }
        }
        /// <summary>
        /// Clave de acceso a la base de datos
        /// </summary>
        public string clave
        {
            get { return this.s_clave; }
            set { this.s_clave = value; }
        }
        /// <summary>
        /// Servidor de la base de datos
        /// </summary>
        public string servidor
        {
            get { return this.s_servidor; }
            set { this.s_servidor = value; }
        }
        /// <summary>
        /// Nombre del origen de datos (DSN) del que se tomó el proyecto
        /// </summary>
        public string nombreDns
        {
            get { return this.s_nombreDns; }
            set { this.s_nombreDns = value; }
        }
        /// <summary>
        /// Tablas del proyecto
        /// </summary>
        public tablaCollection tablas
        {
            get { return this.s_tablas; }
        }
        /// <summary>
        /// Elementos de tipo relación del proyecto 
        /// </summary>
        public foreignKeyCollection foreignKeys
        {
            get { return this.s_ForeignKeys; }
            set { this.s_ForeignKeys = value; }
        }
        
        /// <summary>
        /// Writes this project to nombreArchivo with XmlSerializer, replacing any file of that name.
        /// </summary>
        public void grabarProyecto(string nombreArchivo)
        {
            XmlSerializer serializador = new XmlSerializer(typeof(proyectos));
            using (FileStream fs = new FileStream(nombreArchivo, FileMode.Create))
            {
                serializador.Serialize(fs, this);
            }
        }
        
        /// <summary>
        /// Reads the project saved in nombreArchivo; the project it is called on is left as it is.
        /// </summary>
        public briraren.proyectos cargarProyecto(string nombreArchivo)
        {
            XmlSerializer serializador = new XmlSerializer(typeof(proyectos));
            using (FileStream fs = new FileStream(nombreArchivo, FileMode.Open))
            {
                return (briraren.proyectos)serializador.Deserialize(fs);
            }
        }
    }
}
