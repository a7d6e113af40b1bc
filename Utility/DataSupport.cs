/*
 * Drops an SQLite table or index by name; "if exists" lets each call succeed whether or not it is
 * there.
 */
using System;
using System.Data.SQLite;

namespace Utility
{
    /// <summary>Helpers for the SQLite databases the programs keep.</summary>
    public static partial class DataSupport
    {
        public static void DropTableIfExists(SQLiteConnection conn, string tableName)
        {
            // The name goes into the statement text as it stands, so it must already be a valid
            // SQLite identifier.
            using (SQLiteCommand cmd = new SQLiteCommand("Drop table if exists " + tableName + ";", conn))
            {
                cmd.ExecuteNonQuery();
            }
        }

        public static void DropIndexIfExists(SQLiteConnection conn, string indexName)
        {
            using (SQLiteCommand cmd = new SQLiteCommand("Drop index if exists " + indexName + ";", conn))
            {
                cmd.ExecuteNonQuery();
            }
        }
    }
}
