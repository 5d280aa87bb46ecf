/*
 * Loads rows from the Nwind.mdb Access file into a DataSet through the Jet OLE DB provider,
 * locating the file under FarPoint.Registry.CommonPath. A table name is bracket-quoted and wrapped
 * in a SELECT * query, which goes through the same loader that also accepts raw SQL.
 */
using System;
using System.Data.OleDb;
using System.Data;
using System.IO;

namespace FarPoint.Win.ResourcePortal
{
    class databinding
    {
        public static DataSet GetNWINDData(string dt)
        {
            string selectSQL = "SELECT * FROM " + QuoteTableName(dt);
            return GetNWINDDataComplete(selectSQL);
        }

        public static DataSet GetNWINDDataComplete(string sqlStr)
        {
            string strcnn = "Provider=Microsoft.JET.OLEDB.4.0;data source=" + GetDBPath();
            OleDbConnection cnn = new OleDbConnection(strcnn);
            DataSet ds = new DataSet();

            OleDbDataAdapter dataAdapter = new OleDbDataAdapter(sqlStr, cnn);
            // Fill opens the closed connection itself and closes it afterwards, so no explicit
            // Open is needed.
            dataAdapter.Fill(ds);
            return ds;
        }

        private static string GetDBPath()
        {        
            string dbpath ;
            dbpath = FarPoint.Registry.CommonPath ;
            dbpath  = Path.Combine(dbpath , "Nwind.mdb");
            return dbpath;
        }

        private static string QuoteTableName(string name)
        {
            // Null or empty names come back unchanged, without brackets.
            if (string.IsNullOrEmpty(name))
                return name;
            // Unwraps an already-bracketed name and doubles any inner "]". For example, "[Orders]"
            // stays "[Orders]", while "a]b" becomes "[a]]b]".
            if (name.Length >= 2 && name.StartsWith("[") && name.EndsWith("]"))
                name = name.Substring(1, name.Length - 2);
            return "[" + name.Replace("]", "]]") + "]";
        }
    }
}
