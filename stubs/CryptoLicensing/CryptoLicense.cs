// Stand-in for LogicNP.CryptoLicensing (CryptoLicense and its types; not served). It holds no
// vendor key and reaches no licence service, so it finds no valid licence: with a licence code or
// none it answers as an evaluation that has expired with no days left (a code never validates: its
// signature cannot be checked), and every licence-service call refuses.
using System;
using System.Collections;
using System.Security.Cryptography;
using System.Text;
using Microsoft.Win32;

namespace LogicNP.CryptoLicensing
{
    public enum LicenseStorageMode
    {
        None,
        ToRegistry,
        External,
    }

    public enum LicenseStatus
    {
        Valid,
        NotValidated,
        SignatureInvalid,
        UsageDaysExceeded,
        Expired,
        ActivationFailed,
        Deactivated,
        GenericFailure,
    }

    public class CryptoLicense
    {
        /// <summary>The length of the evaluation period, in days.</summary>
        public const int EvaluationDays = 30;

        private const string StorageKey = @"Software\LogicNP\CryptoLicensing\Licenses";

        private string m_licenseCode = "";
        private string m_userData = "";

        public LicenseStorageMode StorageMode { get; set; } = LicenseStorageMode.ToRegistry;
        public string LicenseServiceURL { get; set; } = "";
        public string ValidationKey { get; set; } = "";
        public string LicenseServiceSettingsFilePath { get; set; } = "";

        /// <summary>
        /// The licence code. A code carries its user data (Name=Value pairs separated by '#') as
        /// base64 text; a code that is not base64 carries none.
        /// </summary>
        public string LicenseCode
        {
            get { return m_licenseCode; }
            set
            {
                m_licenseCode = (value ?? "").Trim();
                m_userData = "";
                try
                {
                    m_userData = Encoding.UTF8.GetString(Convert.FromBase64String(m_licenseCode));
                }
                catch (FormatException)
                {
                }
            }
        }

        public string UserData
        {
            get { return m_userData; }
        }

        /// <summary>The licence's id: 0 when there is no licence code.</summary>
        public long ID
        {
            get
            {
                if (m_licenseCode.Length == 0)
                    return 0;
                using (var sha = SHA1.Create())
                    return BitConverter.ToInt64(sha.ComputeHash(Encoding.UTF8.GetBytes(m_licenseCode)), 0) & long.MaxValue;
            }
        }

        /// <summary>
        /// Valid only for a code whose signature checks out against the vendor's key, which this
        /// stand-in does not hold: without a code the evaluation has used up its days, and a code is
        /// never valid.
        /// </summary>
        public LicenseStatus Status
        {
            get { return m_licenseCode.Length == 0 ? LicenseStatus.UsageDaysExceeded : LicenseStatus.SignatureInvalid; }
        }

        /// <summary>Only a valid licence is not an evaluation, so every licence here runs as one.</summary>
        public bool IsEvaluationLicense()
        {
            return Status != LicenseStatus.Valid;
        }

        public int MaxUsageDays
        {
            get { return IsEvaluationLicense() ? EvaluationDays : 0; }
        }

        /// <summary>The days left of the evaluation: none.</summary>
        public int RemainingUsageDays
        {
            get { return 0; }
        }

        public bool HasDateExpires
        {
            get { return false; }
        }

        public DateTime DateExpires
        {
            get { return DateTime.MaxValue; }
        }

        /// <summary>The machine code a code is locked to (its user data's MachineCode), "" when none.</summary>
        public string MachineCodeAsString
        {
            get { return ParseUserData("#")["MachineCode"] as string ?? ""; }
        }

        /// <summary>This machine's code: a hash of its name.</summary>
        public string GetLocalMachineCodeAsString()
        {
            using (var sha = SHA1.Create())
                return Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant())), 0, 9);
        }

        /// <summary>A feature is present only in a valid licence.</summary>
        public bool IsFeaturePresentEx(int feature)
        {
            return Status == LicenseStatus.Valid;
        }

        /// <summary>The user data's Name=Value pairs, split on the separator.</summary>
        public Hashtable ParseUserData(string separator)
        {
            var table = new Hashtable();
            foreach (string pair in m_userData.Split(new[] { separator }, StringSplitOptions.RemoveEmptyEntries))
            {
                int equals = pair.IndexOf('=');
                if (equals > 0)
                    table[pair.Substring(0, equals)] = pair.Substring(equals + 1);
            }
            return table;
        }

        private string StorageValueName
        {
            get { return string.IsNullOrEmpty(ValidationKey) ? "Default" : ValidationKey; }
        }

        /// <summary>Loads the saved licence code, if any; true when a code was found.</summary>
        public bool Load()
        {
            if (StorageMode == LicenseStorageMode.None)
                return false;
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(StorageKey))
            {
                string code = key == null ? null : key.GetValue(StorageValueName) as string;
                LicenseCode = code ?? "";
                return code != null;
            }
        }

        /// <summary>Saves the licence code.</summary>
        public void Save()
        {
            if (StorageMode == LicenseStorageMode.None)
                return;
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(StorageKey))
                key.SetValue(StorageValueName, m_licenseCode);
        }

        /// <summary>Removes the saved licence code.</summary>
        public void Remove()
        {
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(StorageKey, true))
                key?.DeleteValue(StorageValueName, false);
            LicenseCode = "";
        }

        public Exception GetStatusException(LicenseStatus status)
        {
            return new Exception("The licence is not valid: " + status);
        }

        /// <summary>Asks the licence service for a licence of the renewal profile: it refuses.</summary>
        public bool GetLicenseFromProfile(string profileName, string userData)
        {
            return false;
        }

        /// <summary>Asks the licence service to release the licence: it refuses.</summary>
        public string Deactivate()
        {
            throw new Exception("The licence service at " + LicenseServiceURL + " refused to deactivate the licence.");
        }

        /// <summary>Shows the evaluation dialog; true when the user may go on with the evaluation, which has no days left.</summary>
        public bool ShowEvaluationInfoDialog(EvaluationInfoDialog dialog)
        {
            dialog.ShowDialog();
            return RemainingUsageDays > 0 || Status == LicenseStatus.Valid;
        }
    }
}
