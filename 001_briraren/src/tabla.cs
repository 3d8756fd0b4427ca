/*
 * Holds one table's settings: name, description, a selection flag, an int type code, a field
 * collection, a foreign-key collection and four field-list strings that are stored as given.
 * numCampos reads the count straight from the field collection, so it follows adds, removals and
 * replacement of the collection without keeping a copy. The constructor fills the text properties
 * with "", selects the table and creates empty collections. The four list strings stay null until
 * assigned.
 */
using System;
using System.ComponentModel;

namespace briraren
{
    [Serializable()]
    public class tabla
    {
        private string s_descripcion;
        private string s_nameSpace;
        private string s_nombre;
        private bool s_seleccionado;
        private int s_tipo;
        private campoCollection s_campos;
        private foreignKeyCollection s_foreignKeys;
        private string s_listaTodosLosCampos;
        private string s_listaTodosLosCamposSinCamposClave;
        private string s_listaSoloCamposClave;
        private string s_listaParametroCamposClave;
        
        /// <summary>
        /// DefaultValue("") matches the constructor's value, so XmlSerializer writes no descripcion
        /// element while it is "". A PropertyGrid shows the property as changed only once the text
        /// differs.
        /// </summary>
        [Category("Application")]
        [Description("Descripcion de la tabla")]
        [DefaultValue("")]
        [Bindable(false)]
        [ReadOnly(false)]
        [Browsable(true)]
        [DesignOnly(false)]
        public string descripcion
        {
            get { return this.s_descripcion; }
            set { this.s_descripcion = value; }
        }
        
        public string _nameSpace
        {
            get { return this.s_nameSpace; }
            set { this.s_nameSpace = value; }
        }
        
        public string nombre
        {
            get { return this.s_nombre; }
            set { this.s_nombre = value; }
        }
        
        /// <summary>
        /// DefaultValue(true) matches the constructor's value. XmlSerializer omits the element
        /// while it is true, and a missing element reloads as true.
        /// </summary>
        [DefaultValue(true)]
        [Bindable(false)]
        [ReadOnly(false)]
        [Description("Si la tabla se utilizará para la generación")]
        [DesignOnly(false)]
        [Browsable(true)]
        [Category("Seleccion")]
        public bool seleccionado
        {
            get { return this.s_seleccionado; }
            set { this.s_seleccionado = value; }
        }
        
        /// <summary>
        /// A plain int that starts at 0; the setter stores any value unchecked.
        /// </summary>
        public int tipo
        {
            get { return this.s_tipo; }
            set { this.s_tipo = value; }
        }
        
        public int numCampos
        {
            // Counts whatever collection campos currently holds. A fresh table gives 0, and after
            // three fields are added it gives 3.
            get { return this.s_campos.Count; }
        }
        /// <summary>
        /// Coleccion de campos del objeto tabla
        /// </summary>
        public campoCollection campos
        {
            // The setter replaces the whole collection object, and numCampos then counts the new
            // one.
            get { return this.s_campos; }
            set { this.s_campos = value; }
        }
        /// <summary>
        /// Coleccion de claves foraneas del objecto tabla
        /// </summary>
        public foreignKeyCollection foreignKeys
        {
            get { return this.s_foreignKeys; }
            set { this.s_foreignKeys = value; }
        }
        
        public string listaTodosLosCampos
        {
            get { return this.s_listaTodosLosCampos; }
            set { this.s_listaTodosLosCampos = value; }
        }
        
        public string listaTodosLosCamposSinCamposClave
        {
            get { return this.s_listaTodosLosCamposSinCamposClave; }
            set { this.s_listaTodosLosCamposSinCamposClave = value; }
        }
        
        public string listaSoloCamposClave
        {
            get { return this.s_listaSoloCamposClave; }
            set { this.s_listaSoloCamposClave = value; }
        }
        
        public string listaParametroCamposClave
        {
            get { return this.s_listaParametroCamposClave; }
            set { this.s_listaParametroCamposClave = value; }
        }
        /// <summary>
        /// Constructor por defecto
        /// </summary>
        public tabla()
        {
            this.s_descripcion = "";
            this.s_nameSpace = "";
            this.s_nombre = "";
            // Goes through the property rather than the field. The effect is the same, because the
            // setter only stores the value.
            this.seleccionado = true;
            this.s_campos = new campoCollection();
            this.s_foreignKeys = new foreignKeyCollection();
        }
    }
}
