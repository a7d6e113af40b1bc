namespace FileSureCommon
{
    /// <summary>A cache of rows of an SQLite report database. The console (006) declares a field of this type and uses none of it.</summary>
    public class SQLiteRowCache
    {
    }
}
