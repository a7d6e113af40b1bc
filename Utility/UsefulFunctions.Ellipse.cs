using System;

namespace Utility
{
    public static partial class UsefulFunctions
    {
        /// <summary>The text cut to at most maxLength characters by putting "..." in place of its middle.</summary>
        public static string EllispeInTheMiddle(string text, int maxLength)
        {
            if (text == null || text.Length <= maxLength)
            {
                return text;
            }
            int keep = maxLength - 3;
            int head = (keep + 1) / 2;
            return text.Substring(0, head) + "..." + text.Substring(text.Length - (keep - head));
        }
    }
}
