namespace ReloadRules
{
    using System;

    using FileSureInterface;

    class Program
    {
        static void Main(string[] args)
        {
            System.Console.WriteLine("Connecting to FileSure Service");
            string serviceUrl = "";
            var reference = Helper.ConnectToService("127.0.0.1", ref serviceUrl);
            if(reference == null)
            {
                System.Console.WriteLine("Failed to connect to FileSure Service");
                // On failure serviceUrl is printed as the connection error text, so
                // ConnectToService must fill it through the ref parameter.
                System.Console.WriteLine(serviceUrl);
                return;
            }
            // The empty second argument goes with the LOADRULES command; the returned flag decides
            // which message prints.
            bool running = reference.ProcessCode("LOADRULES", "");
            if (running)
                System.Console.WriteLine("Rules loaded.");
            else
                System.Console.WriteLine("Rules NOT loaded.");
        }
    }
}
