/*
 * Checks that the stop program exits with code 0, and that RegisterWindowMessage returns the same
 * id for the same name and a different one for another name, within 0xC000 to 0xFFFF.
 */
using Utility;
using Xunit;

namespace Tests
{
    public class StopICETests
    {
        [Fact]
        public void BroadcastsAndExits()
        {
            TestSupport.Run("StopICE.exe", "", out int exitCode);
            Assert.Equal(0, exitCode);
        }

        [Fact]
        public void EveryProcessGetsTheSameMessageIdForAName()
        {
            uint id = UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix");
            Assert.InRange(id, 0xC000u, 0xFFFFu);
            Assert.Equal(id, UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix"));
            Assert.NotEqual(id, UsefulFunctions.RegisterWindowMessage("ShutdownOther"));
        }
    }
}
