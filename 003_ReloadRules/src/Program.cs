/*
 * Connects to the FileSure service at the loopback address, asks it to reload its rules, and
 * prints whether the reload succeeded or why the connection failed.
 */
namespace ReloadRules
{
    using System;

    using FileSureInterface;

    class Program
    {
        static void Main(string[] args)
        {
            System.Console.WriteLine("Connecting to FileSure Service");
            string errorText = "";
            var reference = Helper.ConnectToService("127.0.0.1", ref errorText);
            if(reference == null)
            {
                System.Console.WriteLine("Failed to connect to FileSure Service");
                // On failure errorText is printed, so ConnectToService must fill it through the
                // ref parameter.
                System.Console.WriteLine(errorText);
                // Stops here because there is no service reference to send the reload command to.
                return;
            }
            // Sends the LOADRULES command with an empty second argument; the returned bool picks
            // which message is printed.
            bool rulesLoaded = reference.ProcessCode("LOADRULES", "");
            if (rulesLoaded)
                System.Console.WriteLine("Rules loaded.");
            else
                System.Console.WriteLine("Rules NOT loaded.");
        }
    }
}
