/*
 * Holds the settings of one field as a serializable set of read/write properties: name,
 * description, length and decimals, two dataType values, key and foreign-key flags, visibility and
 * datagrid options, and input rules such as casing, trimming and a regular expression. Each
 * property reads and writes its own private field with no checks, so any combination of flags and
 * numbers can be stored. The constructor gives every text an empty-string start and marks the
 * field as selected. ToString returns the name, so anything that lists these objects by their
 * string shows each field by its name.
 */
using System;

namespace briraren
{
    /// <summary>
    /// Allows binary serialization of the private fields. XmlSerializer, which proyectos uses to
    /// save a project that includes campo, does not need this attribute and goes through the public
    /// read/write properties instead.
    /// </summary>
    [Serializable()]
    public class campo
    {
        /// <summary>
        /// The constructor leaves this at 0, and nothing here keeps it unique, so numbering is up
        /// to callers.
        /// </summary>
        private int s_idCampos;
        /// <summary>
        /// All seven string fields start as "" in the constructor, but a setter can still store
        /// null in any of them.
        /// </summary>
        private string s_nombre;
        private string s_descripcion;
        private string s_nameSpace;
        /// <summary>
        /// Starts at 0, and the setter takes any int, negatives included; nothing ties it to
        /// s_decimals or to the data type.
        /// </summary>
        private int s_lenght;
        private int s_decimals;
        /// <summary>
        /// Every bool field except s_seleccionado starts false, because the constructor sets only
        /// that one to true.
        /// </summary>
        private bool s_admiteNulos;
        private bool s_isKey;
        private bool s_staticCombo;
        private bool s_isLowCardinalityForeignKey;
        private string s_dynamicCombo;
        private bool s_isReadOnly;
        private bool s_casing;
        private bool s_LowerCase;
        private bool s_isVisibleOnForm;
        private bool s_isVisibleOnDataProvider;
        private bool s_isVisibleOnWorkWith;
        private bool s_isInteger;
        private bool s_isNumeric;
        private bool s_isDate;
        private bool s_isBlobImage;
        private bool s_buttonInDatagrid;
        private bool s_seleccionado;
        /// <summary>
        /// Held as a plain int rather than an enum, like s_mimeType, so any value is accepted and a
        /// new instance holds 0.
        /// </summary>
        private int s_clrType;
        private bool s_isInReader;
        private string s_defaultValue;
        private int s_mimeType;
        private bool s_imageInDatagrid;
        private bool s_editableInDatagrid;
        private bool s_encryption;
        private bool s_isParentLevelKey;
        private bool s_isAnyParentLevelKey;
        private bool s_isPassword;
        private bool s_autoGenerado;
        private bool s_autoFilterWhenForeignKey;
        private bool s_autoNumber;
        private bool s_enableAuthorization;
        private bool s_RightTrim;
        private bool s_TreatEmptyAsNull;
        private string s_RegularExpression;
        /// <summary>
        /// The constructor sets neither type field, so a new instance holds the enum's zero value,
        /// texto, in both until they are assigned.
        /// </summary>
        private dataTypes.dataType s_tipoDestino;
        private dataTypes.dataType s_tipo;
        private string s_basedOn;
        
        public bool admiteNulos
        {
            get { return this.s_admiteNulos; }
            set { this.s_admiteNulos = value; }
        }
        
        public bool AutoFilterWhenForeignKey
        {
            get { return this.s_autoFilterWhenForeignKey; }
            set { this.s_autoFilterWhenForeignKey = value; }
        }
        
        public bool autoGenerado
        {
            get { return this.s_autoGenerado; }
            set { this.s_autoGenerado = value; }
        }
        
        public bool autoNumber
        {
            get { return this.s_autoNumber; }
            set { this.s_autoNumber = value; }
        }

        public string BasedOn
        {
            get { return this.s_basedOn; }
            set { this.s_basedOn = value; }
        }
        
        public bool buttonInDatagrid
        {
            get { return this.s_buttonInDatagrid; }
            set { this.s_buttonInDatagrid = value; }
        }
        
        public bool Casing
        {
            get { return this.s_casing; }
            set { this.s_casing = value; }
        }
        
        public int ClrType
        {
            get { return this.s_clrType; }
            set { this.s_clrType = value; }
        }
        
        public int decimals
        {
            get { return this.s_decimals; }
            set { this.s_decimals = value; }
        }
        
        public string DefaultValue
        {
            get { return this.s_defaultValue; }
            set { this.s_defaultValue = value; }
        }
        
        public string descripcion
        {
            get { return this.s_descripcion; }
            set { this.s_descripcion = value; }
        }
        
        public string dynamicCombo
        {
            get { return this.s_dynamicCombo; }
            set { this.s_dynamicCombo = value; }
        }
        
        public bool editableInDatagrid
        {
            get { return this.s_editableInDatagrid; }
            set { this.s_editableInDatagrid = value; }
        }
        
        public bool EnableAuthorization
        {
            get { return this.s_enableAuthorization; }
            set { this.s_enableAuthorization = value; }
        }
        
        public bool Encryption
        {
            get { return this.s_encryption; }
            set { this.s_encryption = value; }
        }
        
        public int idCampos
        {
            get { return this.s_idCampos; }
            set { this.s_idCampos = value; }
        }
        
        public bool imageInDatagrid
        {
            get { return this.s_imageInDatagrid; }
            set { this.s_imageInDatagrid = value; }
        }
        
        public bool IsAnyParentLevelKey
        {
            get { return this.s_isAnyParentLevelKey; }
            set { this.s_isAnyParentLevelKey = value; }
        }
        
        public bool IsBlobImage
        {
            get { return this.s_isBlobImage; }
            set { this.s_isBlobImage = value; }
        }
        
        public bool IsDate
        {
            get { return this.s_isDate; }
            set { this.s_isDate = value; }
        }
        
        public bool IsInReader
        {
            get { return this.s_isInReader; }
            set { this.s_isInReader = value; }
        }
        
        public bool IsInteger
        {
            get { return this.s_isInteger; }
            set { this.s_isInteger = value; }
        }
        
        public bool isKey
        {
            get { return this.s_isKey; }
            set { this.s_isKey = value; }
        }
        
        public bool IsLowCardinalityForeignKey
        {
            get { return this.s_isLowCardinalityForeignKey; }
            set { this.s_isLowCardinalityForeignKey = value; }
        }
        
        public bool IsNumeric
        {
            get { return this.s_isNumeric; }
            set { this.s_isNumeric = value; }
        }
        
        public bool IsParentLevelKey
        {
            get { return this.s_isParentLevelKey; }
            set { this.s_isParentLevelKey = value; }
        }
        
        public bool IsPassword
        {
            get { return this.s_isPassword; }
            set { this.s_isPassword = value; }
        }
        
        public bool isReadOnly
        {
            get { return this.s_isReadOnly; }
            set { this.s_isReadOnly = value; }
        }
        
        public bool IsVisibleOnDataProvider
        {
            get { return this.s_isVisibleOnDataProvider; }
            set { this.s_isVisibleOnDataProvider = value; }
        }
        
        public bool isVisibleOnForm
        {
            get { return this.s_isVisibleOnForm; }
            set { this.s_isVisibleOnForm = value; }
        }
        
        public bool IsVisibleOnWorkWith
        {
            get { return this.s_isVisibleOnWorkWith; }
            set { this.s_isVisibleOnWorkWith = value; }
        }
        
        public int lenght
        {
            get { return this.s_lenght; }
            set { this.s_lenght = value; }
        }
        
        public bool LowerCase
        {
            get { return this.s_LowerCase; }
            set { this.s_LowerCase = value; }
        }
        
        public int MimeType
        {
            get { return this.s_mimeType; }
            set { this.s_mimeType = value; }
        }
        
        public string _nameSpace
        {
            get { return this.s_nameSpace; }
            set { this.s_nameSpace = value; }
        }
        
        /// <summary>
        /// ToString returns this value, so storing null here makes ToString return null as well.
        /// </summary>
        public string nombre
        {
            get { return this.s_nombre; }
            set { this.s_nombre = value; }
        }
        
        public string RegularExpression
        {
            get { return this.s_RegularExpression; }
            set { this.s_RegularExpression = value; }
        }
        
        public bool RightTrim
        {
            get { return this.s_RightTrim; }
            set { this.s_RightTrim = value; }
        }
        
        /// <summary>
        /// DefaultValue(true) matches the constructor's value. A PropertyGrid shows the property in
        /// bold only while it is false, and XmlSerializer leaves the element out while it is true,
        /// so a file with no element reloads as true.
        /// </summary>
        [System.ComponentModel.ReadOnly(false)]
        [System.ComponentModel.DesignOnly(false)]
        [System.ComponentModel.DefaultValue(true)]
        [System.ComponentModel.Bindable(false)]
        [System.ComponentModel.Description("Si el campo se utilizará para la generación")]
        [System.ComponentModel.Browsable(true)]
        [System.ComponentModel.Category("Seleccion")]
        public bool seleccionado
        {
            get { return this.s_seleccionado; }
            set { this.s_seleccionado = value; }
        }
        
        public bool staticCombo
        {
            get { return this.s_staticCombo; }
            set { this.s_staticCombo = value; }
        }
        
        /// <summary>
        /// tipo and tipoDestino are independent dataType values. dataTypes turns either one into a
        /// type name; for example, enteroLargo becomes "long" through dataTypeInTemplateCS.
        /// </summary>
        public dataTypes.dataType tipo
        {
            get { return this.s_tipo; }
            set { this.s_tipo = value; }
        }
        
        public dataTypes.dataType tipoDestino
        {
            get { return this.s_tipoDestino; }
            set { this.s_tipoDestino = value; }
        }
        
        public bool TreatEmptyAsNull
        {
            get { return this.s_TreatEmptyAsNull; }
            set { this.s_TreatEmptyAsNull = value; }
        }
        
        /// <summary>
        /// Starting every string at "" means a fresh instance's ToString returns "" rather than
        /// null.
        /// </summary>
        public campo()
        {
            this.s_nombre = "";
            this.s_descripcion = "";
            this.s_nameSpace = "";
            this.s_dynamicCombo = "";
            this.s_defaultValue = "";
            this.s_RegularExpression = "";
            this.s_seleccionado = true;
            this.s_basedOn = "";
        }
        
        /// <summary>
        /// Returns the name alone, with no table or type added, so two fields with the same name
        /// print identically.
        /// </summary>
        public override string ToString()
        {
            return this.nombre;
        }
    }
}
