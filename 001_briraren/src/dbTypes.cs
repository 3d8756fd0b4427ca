/*
 * Lists the kinds of database source as the nested dbType enum, numbered 0 (SqlServer) to 9
 * (Access_OleDb) in declaration order.
 */
namespace briraren
{
    public class dbTypes
    {
        public enum dbType
        {
            SqlServer, 
            MySql, 
            SqlServerMobile, 
            Access, 
            Oracle, 
            DB2, 
            ISeries, 
            Excel, 
            TextCsv, 
            Access_OleDb
        }
        
        public dbTypes()
        {
        }
    }
}
