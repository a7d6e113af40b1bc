using System;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        /// <summary>A C time_t (seconds since 1970-01-01 UTC) as local time.</summary>
        public static DateTime CTimeToDateTime(ulong cTime)
        {
            return LongToUnixEpoch((long)cTime);
        }

        /// <summary>A DataRow cell as Int32; DBNull is 0.</summary>
        public static int ColumnToInt32(object value)
        {
            return value == null || value == DBNull.Value ? 0 : Convert.ToInt32(value);
        }

        /// <summary>A DataRow cell as UInt64; DBNull is 0.</summary>
        public static ulong ColumnToUInt64(object value)
        {
            return value == null || value == DBNull.Value ? 0 : Convert.ToUInt64(value);
        }

        /// <summary>A DataRow cell as a string; DBNull is "".</summary>
        public static string ColumnToString(object value)
        {
            return value == null || value == DBNull.Value ? "" : Convert.ToString(value);
        }
    }
}
