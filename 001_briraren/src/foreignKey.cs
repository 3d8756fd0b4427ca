/*
 * Describes one relation between a parent table's field and a child table's field, plus two flags
 * for cascading updates and deletes, as serializable read/write properties. The eight-argument
 * constructor copies its arguments as given. The parameterless one fills every text with "" and
 * both flags with false.
 */
using System;
using System.Collections;

namespace briraren
{
    /// <summary>
    /// Makes the private fields available to binary serialization. proyectos lists foreignKey in an
    /// XmlInclude, and XmlSerializer uses the public properties.
    /// </summary>
    [Serializable()]
    public class foreignKey
    {
        private string _nombre;
        private string _descripcion;
        private ArrayList _claves;
        private string _tablaPadre;
        private string _campoPadre;
        private string _tablaHijo;
        private string _campoHijo;
        /// <summary>
        /// Both flags are false from the parameterless constructor. Through the other constructor
        /// they take whatever is passed.
        /// </summary>
        private bool _updateCascade;
        private bool _deleteCascade;
        
        public string nombre
        {
            get { return this._nombre; }
            set { this._nombre = value; }
        }
        
        public string descripcion
        {
            get { return this._descripcion; }
            set { this._descripcion = value; }
        }
        
        public string tablaPadre
        {
            get { return this._tablaPadre; }
            set { this._tablaPadre = value; }
        }
        
        public string campoPadre
        {
            get { return this._campoPadre; }
            set { this._campoPadre = value; }
        }
        
        public string tablaHijo
        {
            get { return this._tablaHijo; }
            set { this._tablaHijo = value; }
        }
        
        public string campoHijo
        {
            get { return this._campoHijo; }
            set { this._campoHijo = value; }
        }
        
        public bool updateCascade
        {
            get { return this._updateCascade; }
            set { this._updateCascade = value; }
        }
        
        public bool deleteCascade
        {
            get { return this._deleteCascade; }
            set { this._deleteCascade = value; }
        }
        
        /// <summary>
        /// A null argument leaves that property null; the "" defaults only hold for the
        /// parameterless constructor.
        /// </summary>
        public foreignKey(
            string nombrex, 
            string descripcionx, 
            string tablaPadre, 
            string campoPadre, 
            string tablaHijo, 
            string campoHijo, 
            bool updatecascade, 
            bool deletecascade)
        {
            this._claves = new ArrayList();
            this._nombre = nombrex;
            this._descripcion = descripcionx;
            this._tablaPadre = tablaPadre;
            this._campoPadre = campoPadre;
            this._tablaHijo = tablaHijo;
            this._campoHijo = campoHijo;
            this._updateCascade = updatecascade;
            this._deleteCascade = deletecascade;
        }
        
        /// <summary>
        /// XmlSerializer builds instances through this constructor before setting properties from
        /// the XML. Any property missing from the file therefore keeps its "" or false value from
        /// here.
        /// </summary>
        public foreignKey()
        {
            this._nombre = "";
            this._descripcion = "";
            this._claves = new ArrayList();
            this._tablaPadre = "";
            this._campoPadre = "";
            this._tablaHijo = "";
            this._campoHijo = "";
            this._updateCascade = false;
            this._deleteCascade = false;
        }
    }
}
