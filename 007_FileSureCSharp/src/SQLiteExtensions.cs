/*
 * Registers a one-argument SQLite scalar function, GetFileName, that returns the file name part of
 * a path, or an empty string.
 */
using System;
using System.Data.SQLite;

namespace FileSureCSharp
{
    class SQLiteExtensions
    {
    }

    [SQLiteFunction(Name = "GetFileName", Arguments = 1, FuncType = FunctionType.Scalar)]
    public class DBGetFileName : SQLiteFunction
    {
        public override object Invoke(object[] args)
        {
            // Convert.ToString turns null into ""; for example, "C:\dir\a.txt " is trimmed and
            // becomes "a.txt".
            string fullname = (Convert.ToString(args[0])).Trim();

            if ( string.IsNullOrEmpty(fullname) )
            {
                return "";
            }
            else
            {
                return System.IO.Path.GetFileName(fullname);
            }
        }
    }

}
