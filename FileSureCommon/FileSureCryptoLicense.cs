using System;
using LogicNP.CryptoLicensing;

namespace FileSureCommon
{
    /// <summary>The product's licence; its user data's Product names the edition ("Office", "PCI").</summary>
    public class FileSureCryptoLicense : CryptoLicense
    {
        public bool IsOfficeSure
        {
            get { return (ParseUserData("#")["Product"] as string) == "Office"; }
        }

        public bool IsPCISure
        {
            get { return (ParseUserData("#")["Product"] as string) == "PCI"; }
        }
    }
}
