// Part of the FileSure service stand-in: the network credentials the service keeps, in Login.txt of
// its data folder (Name=Value lines: Domain, User, Password, RefreshRate, DontLoadGroups, SecurityDomain).
using System;
using System.Collections.Generic;

namespace FileSureService
{
    public partial class ServiceObject
    {
        /// <summary>The credentials of Login.txt; blank ones (0, false) when it does not exist.</summary>
        public void GetLoginInformation(ref string domain, ref string userName, ref string password, ref int refreshRateSeconds, ref bool dontLoadGroups, ref string securityDomain)
        {
            Dictionary<string, string> values = ReadValues("Login.txt");
            Func<string, string> value = name => values.TryGetValue(name, out string v) ? v : "";
            domain = value("Domain");
            userName = value("User");
            password = value("Password");
            refreshRateSeconds = int.TryParse(value("RefreshRate"), out int rate) ? rate : 0;
            dontLoadGroups = bool.TryParse(value("DontLoadGroups"), out bool dont) && dont;
            securityDomain = value("SecurityDomain");
            Console.WriteLine("GetLoginInformation() -> {0}\\{1}", domain, userName);
        }
    }
}
