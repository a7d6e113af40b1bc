using System;
using Utility;

namespace StopICE
{
    class Program
    {
        static void Main(string[] args)
        {
            // Same name string must be registered by the tray app to match.
            UInt32 message = UsefulFunctions.RegisterWindowMessage("ShutdownQuataLix");
            UsefulFunctions.BroadcastNotifyMessage(message, 0, 0);
        }
    }
}
