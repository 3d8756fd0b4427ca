/*
 * Turns members of the nested dataType enum into type-name strings through three switch tables.
 * The first table uses names such as integer, date and boolean. The second uses C# keywords such
 * as int, long and bool. The third uses framework names such as Int32 and Int64. All three agree
 * on the grouping: texto, cadena, blob and varchar map to a string type, and moneda maps to
 * double. They differ only in the integer and date names and in what an unmatched value returns.
 */
using System;

namespace briraren
{
    public class dataTypes
    {
        /// <summary>
        /// Underlying values follow declaration order, from texto = 0 to documento = 15. Inserting
        /// or reordering members changes the number behind each name, including the zero value that
        /// unassigned fields hold.
        /// </summary>
        public enum dataType
        {
            texto, 
            cadena, 
            entero, 
            enteroSingle, 
            enteroLargo, 
            decimalx, 
            doble, 
            fecha, 
            fechaLarga, 
            booleano, 
            blob, 
            varchar, 
            guid, 
            moneda, 
            imagen, 
            documento
        }
        
        public dataTypes()
        {
        }
        
        /// <summary>
        /// enteroLargo shares "integer" with the other two integer kinds, and fecha and fechaLarga
        /// share "date". imagen, documento and any out-of-range int cast to dataType fall to
        /// default and get null.
        /// </summary>
        public static string dataTypeInTemplate(dataTypes.dataType tipo)
        {
            switch (tipo)
            {
                case dataTypes.dataType.texto:
                    return "string";
                case dataTypes.dataType.cadena:
                    return "string";
                case dataTypes.dataType.entero:
                    return "integer";
                case dataTypes.dataType.enteroSingle:
                    return "integer";
                case dataTypes.dataType.enteroLargo:
                    return "integer";
                case dataTypes.dataType.decimalx:
                    return "decimal";
                case dataTypes.dataType.doble:
                    return "double";
                case dataTypes.dataType.fecha:
                    return "date";
                case dataTypes.dataType.fechaLarga:
                    return "date";
                case dataTypes.dataType.booleano:
                    return "boolean";
                case dataTypes.dataType.blob:
                    return "string";
                case dataTypes.dataType.varchar:
                    return "string";
                case dataTypes.dataType.guid:
                    return "Guid";
                case dataTypes.dataType.moneda:
                    return "double";
                default: 
                    return null;
            }
        }
        
        /// <summary>
        /// Unlike the first table, enteroLargo gets its own name here. For example, enteroLargo
        /// becomes "long" where dataTypeInTemplate gives "integer". imagen and documento still
        /// return null.
        /// </summary>
        public static string dataTypeInTemplateCS(dataTypes.dataType tipo)
        {
            switch (tipo)
            {
                case dataTypes.dataType.texto:
                    return "string";
                case dataTypes.dataType.cadena:
                    return "string";
                case dataTypes.dataType.entero:
                    return "int";
                case dataTypes.dataType.enteroSingle:
                    return "int";
                case dataTypes.dataType.enteroLargo:
                    return "long";
                case dataTypes.dataType.decimalx:
                    return "decimal";
                case dataTypes.dataType.doble:
                    return "double";
                case dataTypes.dataType.fecha:
                    return "DateTime";
                case dataTypes.dataType.fechaLarga:
                    return "DateTime";
                case dataTypes.dataType.booleano:
                    return "bool";
                case dataTypes.dataType.blob:
                    return "string";
                case dataTypes.dataType.varchar:
                    return "string";
                case dataTypes.dataType.guid:
                    return "Guid";
                case dataTypes.dataType.moneda:
                    return "double";
                default: 
                    return null;
            }
        }
        
        /// <summary>
        /// The default branch returns "string" rather than null. As a result, imagen, documento and
        /// any undefined value come out as "string", and this table never yields null.
        /// </summary>
        public static string dataTypeInTemplateInC(dataTypes.dataType tipo)
        {
            switch (tipo)
            {
                case dataTypes.dataType.texto:
                    return "string";
                case dataTypes.dataType.cadena:
                    return "string";
                case dataTypes.dataType.entero:
                    return "Int32";
                case dataTypes.dataType.enteroSingle:
                    return "Int32";
                case dataTypes.dataType.enteroLargo:
                    return "Int64";
                case dataTypes.dataType.decimalx:
                    return "decimal";
                case dataTypes.dataType.doble:
                    return "double";
                case dataTypes.dataType.fecha:
                    return "DateTime";
                case dataTypes.dataType.fechaLarga:
                    return "DateTime";
                case dataTypes.dataType.booleano:
                    return "bool";
                case dataTypes.dataType.blob:
                    return "string";
                case dataTypes.dataType.varchar:
                    return "string";
                case dataTypes.dataType.guid:
                    return "Guid";
                case dataTypes.dataType.moneda:
                    return "double";
                default: 
                    return "string";
            }
        }
    }
}
