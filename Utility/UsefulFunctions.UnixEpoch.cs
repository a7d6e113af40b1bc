using System;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        private static readonly DateTime s_unixEpoch = new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc);

        /// <summary>The local time of a unix time (seconds since 1970-01-01 UTC).</summary>
        public static DateTime LongToUnixEpoch(long unixTime)
        {
            return s_unixEpoch.AddSeconds(unixTime).ToLocalTime();
        }

        /// <summary>The unix time (seconds since 1970-01-01 UTC) of a time.</summary>
        public static long DateTimeToUnixEpoch(DateTime time)
        {
            return (long)(time.ToUniversalTime() - s_unixEpoch).TotalSeconds;
        }
    }
}
