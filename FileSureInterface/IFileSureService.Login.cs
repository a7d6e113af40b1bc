using System;

namespace FileSureInterface
{
    public partial interface IFileSureService
    {
        /// <summary>
        /// The network credentials the service keeps (the settings dialogs' order): domain, user name,
        /// password, refresh rate in seconds, whether group membership is not loaded, and the security
        /// domain list.
        /// </summary>
        void GetLoginInformation(ref string domain, ref string userName, ref string password, ref int refreshRateSeconds, ref bool dontLoadGroups, ref string securityDomain);
    }
}
