/*
 * Starts ForcePull on a named background thread, which doesn't keep the process alive at exit.
 */
using System.Threading;

namespace FileSureCommon
{
    public static partial class FileSureCloudSupport
    {
        /// <summary>ForcePull on a background thread.</summary>
        public static void ForcePullBackground()
        {
            new Thread(ForcePull) { IsBackground = true, Name = "ForcePull" }.Start();
        }
    }
}
