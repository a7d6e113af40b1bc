/*
 * Shows the details of a license, lets the user paste, load or type a license code, and then
 * applies, offline-activates or deactivates it. Two license objects are kept: the one passed in,
 * which is the only one saved and reported to the service, and a scratch copy that is never stored
 * and is refilled from the text box on every edit, so the form previews whatever code is typed.
 * LicenseToForm copies a license's features and user data into fields and labels, and
 * HandleGreyItems then sets button captions and visibility from those fields. The load and
 * text-change handlers call them in that order, and visibility changes rerun HandleGreyItems.
 * Applying writes the typed code into the passed license and checks its status, and asks for a
 * license from a renewal profile when the code is not valid but names one.
 */
using System;
using System.Windows.Forms;
using System.Diagnostics;
using FileSureCSharp.License;
using LogicNP.CryptoLicensing;
using Utility;
using BSSLog = Utility.RALRAREXLog;
using System.Collections;
using System.Globalization;
using FileSureCommon;
using TracerX;
using FileSureCSharp.Generic_Dialogs;
using FileSureCSharp.Properties;
using FileSureInterface;

namespace FileSureCSharp.License
{
    /// <summary>
    /// Dialog for displaying, entering and managing license codes.
    /// </summary>
    public partial class EnterLicenseDlg : Form
    {
        /// <summary>
        /// Assigned to both license objects, so checks on the scratch copy and activation of the
        /// real license use the same service address.
        /// </summary>
        private const string ActiviatingServiceURL = "https://activation.licensing.example/Service.asmx";

        /// <summary>
        /// Set by LicenseToForm from feature 1; it names the product label only when features 3 and
        /// 2 are absent.
        /// </summary>
        private bool m_bAudit = false;

        /// <summary>
        /// Set from feature 2; it outranks feature 1 but not feature 3 when the product label is
        /// chosen.
        /// </summary>
        private bool m_bBlock = false;

        /// <summary>
        /// Set from feature 3; it has the highest precedence for the product label.
        /// </summary>
        private bool m_bRedirect = false;

        /// <summary>
        /// Read from the license user data. When it is non-empty, the expiry labels and the offline
        /// button are hidden.
        /// </summary>
        private string m_renewalProfile = null;

        /// <summary>
        /// These fields hold the last license passed to LicenseToForm, which after any edit is the
        /// scratch copy. The offline and deactivate mails and HandleGreyItems therefore read the
        /// license on display, not necessarily the saved one.
        /// </summary>
        private string m_companyName = "";
        private string m_contactName = "";
        private string m_contactEmail = "";
        private int m_iServers = 0;
        private int m_iManagedServers = 0;
        private int m_iWorkStations = 0;
        private decimal m_fMaxVersion = 0.0M;
        private bool m_bIsTrial = false;
        /// <summary>
        /// Compared with m_localMachineCode in HandleGreyItems. Empty means the code is not bound
        /// to a machine, equal means it is bound to this machine, and anything else marks it as
        /// invalid here.
        /// </summary>
        private string m_machineCode = "";
        private string m_localMachineCode = "";
        /// <summary>
        /// Zero is treated as "no license", which blanks the company and product labels and
        /// suppresses the expiry date.
        /// </summary>
        private long m_licenseID = 0;
        private string m_mspName = "";

        /// <summary>
        /// The caller's license. It is the only object saved, activated or deactivated.
        /// </summary>
        FileSureCommon.FileSureCryptoLicense m_license;
        /// <summary>
        /// Scratch license used only to decode the text box for preview.
        /// </summary>
        FileSureCommon.FileSureCryptoLicense m_workLicense;
        IFileSureService m_iFileSure;

        /// <summary>
        /// Takes the service used to report applied licenses and the license to show. The
        /// constructor overwrites the passed license's service URL.
        /// </summary>
        public EnterLicenseDlg( IFileSureService iFileSure, FileSureCommon.FileSureCryptoLicense license )
        {
            using ( BSSLog.Log.InfoCall() )
            {
                InitializeComponent();

                m_iFileSure = iFileSure;
                m_license = license;
                m_license.LicenseServiceURL = ActiviatingServiceURL;
                m_workLicense = new FileSureCommon.FileSureCryptoLicense();
                // Storage mode None keeps previews of typed codes from being persisted.
                m_workLicense.StorageMode = LicenseStorageMode.None;
                m_workLicense.LicenseServiceURL = ActiviatingServiceURL;
                m_workLicense.ValidationKey = "<license-validation-key>";
                m_workLicense.LicenseServiceSettingsFilePath = @"%AppDomainAppPath%App_Data\DorleMexSettings.xml";

                // Computed once from the passed license. Every later machine-code comparison uses
                // this value.
                m_localMachineCode = license.GetLocalMachineCodeAsString();
                Text = FileSureConfiguration.ProductName + " license information";
                // These only set the starting state. LicenseToForm makes both buttons visible
                // again, and HandleGreyItems then decides their final state.
                bnPurchase.Visible = FileSureConfiguration.LinkToDorleMex;
                bnOffline.Visible = FileSureConfiguration.LinkToDorleMex;
            }
        } // EnterLicenseDlg()

        /// <summary>
        /// Fills fields and labels from a license. Keys missing from the user data give null
        /// strings and, through Convert, zero counts and a zero version.
        /// </summary>
        private void LicenseToForm( FileSureCommon.FileSureCryptoLicense license )
        {
            using ( BSSLog.Log.InfoCall() )
            {
                m_bAudit = license.IsFeaturePresentEx(1);
				m_bBlock = license.IsFeaturePresentEx( 2 );
				m_bRedirect = license.IsFeaturePresentEx(3);

                m_licenseID = license.ID;

                Hashtable phHashtable = license.ParseUserData("#");

                m_renewalProfile = phHashtable["RenewalProfile"] as string;			

                m_companyName = phHashtable["CompanyName"] as string;
                m_contactName = phHashtable["ContactName"] as string;
                m_contactEmail = phHashtable["ContactEmail"] as string;
                m_iServers = Convert.ToInt32(phHashtable["Servers"]);
                m_iManagedServers = Convert.ToInt32(phHashtable["ManagedServers"]);
                m_iWorkStations = Convert.ToInt32(phHashtable["Workstations"]);
                // The en-US culture makes a value such as "2.5" parse the same on machines whose
                // culture uses a comma as the decimal separator.
                m_fMaxVersion = Convert.ToDecimal(phHashtable["MaxVersion"], new CultureInfo("en-US"));
                m_bIsTrial = license.IsEvaluationLicense();
                m_machineCode = license.MachineCodeAsString;
                m_mspName = phHashtable["MSPName"] as string;

                // A zero ID blanks the company label. A trial shows the remaining days instead,
                // for example "12 of 30 days remaining in trial.", and any other license shows the
                // company name.
                if (0 == m_licenseID)
                {
                    lblCompany.Text = "";
                } 
                else if (m_bIsTrial)
                {
                    lblCompany.Text = String.Format("{0} of {1} days remaining in trial.", license.RemainingUsageDays,
                                                    license.MaxUsageDays);
                }
                else
                {
                    lblCompany.Text = m_companyName;
                }

                // Everything is made visible first so that the checks below and HandleGreyItems
                // only need to hide things.
                lblExpire.Visible = true;
                lblExpirationDate.Visible = true;
                bnOffline.Visible = true;
                lblServers.Visible = true;
                lblNoOfServers.Visible = true;
                lblWorkstations.Visible = true;
                lblNoOfWorkstations.Visible = true;
                bnOffline.Visible = true;
                bnPurchase.Visible = true;

                lblContact.Text = m_contactName;
                lblEmail.Text = m_contactEmail;
                lblNoOfServers.Text = m_iServers.ToString();
                lblNoOfWorkstations.Text = m_iWorkStations.ToString();
                tbLicenseKey.Text = license.LicenseCode;

                // Precedence runs redirect, then block, then audit. If none of the three features
                // is present, the label keeps its previous text.
                if (0 == m_licenseID)
                {
                    lblProduct.Text = "";
                }
                else if (m_bRedirect)
                {
                    lblProduct.Text = FileSureConfiguration.SpoofProductName;
                }
                else if (m_bBlock)
                {
                    lblProduct.Text = FileSureConfiguration.DefendProductName;
                }
                else if (m_bAudit)
                {
                    lblProduct.Text = FileSureConfiguration.ProductName;
                }

                // An expiry date is shown only when there is no renewal profile, the license has
                // one and the ID is non-zero.
                if (string.IsNullOrEmpty(m_renewalProfile))
                {
                    if (license.HasDateExpires && m_licenseID != 0)
                    {
                        lblExpire.Visible = true;
                        lblExpirationDate.Visible = true;
                        lblExpirationDate.Text = license.DateExpires.ToShortDateString();
                    }
                    else
                    {
                        lblExpire.Visible = false;
                        lblExpirationDate.Visible = false;
                    }
                }
                else
                {
                    lblExpire.Visible = false;
                    lblExpirationDate.Visible = false;
                    bnOffline.Visible = false;
                }
            }
        }

        /// <summary>
        /// The form is filled from the passed license before the button states are derived, because
        /// HandleGreyItems reads the fields that LicenseToForm sets.
        /// </summary>
        private void EnterLicenseDlg_Load(object sender, EventArgs e)
		{
			using ( BSSLog.Log.InfoCall() )
			{
				LicenseToForm( m_license );
				HandleGreyItems();
			}
		}

        /// <summary>
        /// Derives button captions and visibility from the fields and the text box. The later
        /// checks deliberately override the earlier ones, so their order matters.
        /// </summary>
        private void HandleGreyItems()
        {
            // Apply is enabled only when the displayed license has a company name.
            bnActivate.Enabled = !string.IsNullOrEmpty(m_companyName);

            if (string.IsNullOrEmpty(m_machineCode))
            {
                bnActivate.Text = "Apply";
                if (FileSureConfiguration.LinkToDorleMex)
                {
                    bnOffline.Visible = true;
                }
                bnDeactivate.Visible = false;
            }
            else if (m_machineCode == m_localMachineCode)
            {
                bnActivate.Text = "Activate offline";
                bnOffline.Visible = false;
            }
            else
            {
                bnActivate.Text = "Invalid license";
                bnActivate.Enabled = false;
            }

            // Overrides the visibility set so far: a blank or whitespace-only key hides Apply.
            bnActivate.Visible = !string.IsNullOrEmpty(tbLicenseKey.Text.Trim());

            // trial again
            if (m_license.IsEvaluationLicense() && m_license.LicenseCode != m_workLicense.LicenseCode && m_workLicense.IsEvaluationLicense())
            {
                bnActivate.Visible = true;
                bnActivate.Text = "Apply";
            }
            
            if (FileSureConfiguration.LinkToDorleMex)
            {
                bnOffline.Visible = !m_bIsTrial;
            }
            
            // A non-empty name from the user data hides the server and workstation counts along
            // with the offline and purchase buttons.
            if (!string.IsNullOrEmpty(m_mspName))
            {
                lblServers.Visible = false;
                lblNoOfServers.Visible = false;
                lblWorkstations.Visible = false;
                lblNoOfWorkstations.Visible = false;
                bnOffline.Visible = false;
                bnPurchase.Visible = false;
            }

            // Deactivate is shown for non-trial licenses only when Apply is hidden. Otherwise it
            // keeps whatever state it already had.
            if (!bnActivate.Visible)
            {
                bnDeactivate.Visible = !m_bIsTrial;
            }
        } // HandleGreyItems()

        private void bnActivate_Click(object sender, EventArgs e)
        {
            using ( BSSLog.Log.InfoCall() )
            {
                // Trimmed, unlike the scratch copy in tbLicenseKey_TextChanged, which receives the
                // raw text.
                m_license.LicenseCode = tbLicenseKey.Text.Trim();
                // The wait cursor is shown only while the status is read.
                Cursor = Cursors.WaitCursor;
                LicenseStatus licenseStatus = m_license.Status;
                Cursor = Cursors.Arrow;
                BSSLog.Log.Info("License status: " + licenseStatus.ToString());

                // The user data comes from the code just assigned, so a renewal profile can be
                // found even when the status is not Valid.
                Hashtable licenseInformation = m_license.ParseUserData("#");
                string renewalProfile = "";
                if (licenseInformation.ContainsKey("RenewalProfile"))
                {
                    renewalProfile = licenseInformation["RenewalProfile"] as string;
                }

                if (licenseStatus == LicenseStatus.Valid)
                {
                    m_license.Save();
                    LicenseToForm(m_license);
                    if (string.IsNullOrEmpty(renewalProfile))
                    {
                        // The code is passed to the service only for licenses that have a renewal
                        // profile; otherwise empty strings are sent.
                        m_iFileSure.LicenseApplied("", "", "");
                    }
                    else
                    {
                        m_iFileSure.LicenseApplied(m_license.LicenseCode, "", "");
                    }
                    MessageBox.Show("License activated.", FileSureConfiguration.ProductName);
                }
                else if (!string.IsNullOrEmpty(renewalProfile))
                {
                    // 1 when the operating system is a Windows server, 0 otherwise.
                    int iOSIsServer = 0;
                    if (UsefulFunctions.IsAWindowServer())
                    {
                        iOSIsServer = 1;
                    }

                    // A missing setting defaults to 1, and a stored 0 is also turned into 1.
                    int iInstType = FileSureConfiguration.GetIntValue("InstatllationType", 1);
                    if (iInstType == 0)
                    {
                        iInstType = 1;
                    }

                    // Appends machine details to the existing user data, for example
                    // "#MachineName=PC1#InstallType=1#ServerOS=0".
                    string suTmpLicUserData = m_license.UserData + string.Format("#MachineName={0}#InstallType={1}#ServerOS={2}", Environment.MachineName, iInstType, iOSIsServer);
                    // Captured before GetLicenseFromProfile, so the service is told the code the
                    // user actually entered.
                    string suCurLicense = m_license.LicenseCode;
                    m_license.LicenseServiceSettingsFilePath = @"%AppDomainAppPath%App_Data\DorleMexSettings.xml";

                    bool bSuccess = m_license.GetLicenseFromProfile(renewalProfile, suTmpLicUserData);

                    if (bSuccess)
                    {
                        m_license.Save();
                        m_iFileSure.LicenseApplied(suCurLicense, "", "");
                        LicenseToForm(m_license);
                        MessageBox.Show("License activated.", FileSureConfiguration.ProductName);
                    }
                    else
                    {
                        MessageBox.Show("The license is invalid.  Details: " + licenseStatus.ToString());
                    }
                }
                else
                {
                    // No valid status and no renewal profile: the status exception is logged and
                    // the status name is shown.
                    Exception ex = m_license.GetStatusException( licenseStatus );
                    BSSLog.Log.Error( ex );
                    MessageBox.Show("The license is invalid.  Details: " + licenseStatus.ToString());
                }
            }
        }

        /// <summary>
        /// Only non-blank text is decoded into the scratch license. Blank text leaves the fields
        /// from the last license, and HandleGreyItems then hides Apply.
        /// </summary>
        private void tbLicenseKey_TextChanged(object sender, EventArgs e)
        {
            if (!string.IsNullOrEmpty(tbLicenseKey.Text.Trim()))
            {
                m_workLicense.LicenseCode = tbLicenseKey.Text;
                LicenseToForm(m_workLicense);
            }
            HandleGreyItems();
        } // tbLicenseKey_TextChanged()

        /// <summary>
        /// Starts the default mail handler with a mailto link that carries the body. If that
        /// throws, the body is shown in a copyable dialog with "%0D%0A" turned back into newlines.
        /// </summary>
        private void MailTo( string body )
        {
            using ( BSSLog.Log.InfoCall() )
            {
                string mailTo = "mailto:sales@vendor.example?subject=Offline activation needed for " + Environment.MachineName + "&body=" + body;
                try
                {
                    Process.Start(mailTo);
                    return;
                }
                catch ( Exception ex )
                {
                    BSSLog.Error( ex );
                }
                body = body.Replace( "%0D%0A", Environment.NewLine );
                GetMultilineString multiLineDlg = new GetMultilineString(
                    "E-mail client not found.",
                    "Please send the following information to sales@vendor.example",
                    body );
                multiLineDlg.ShowDialog();
            }
        } // MailTo()

        private void bnOffline_Click(object sender, EventArgs e)
        {
            using ( BSSLog.Log.InfoCall() )
            {
                // Details come from the license on display, but the machine ID is always this
                // computer's.
                string body = "Company name: " + m_companyName + "%0D%0A";
                body += "Contact name: " + m_contactName + "%0D%0A";
                body += "E-mail address: " + m_contactEmail + "%0D%0A";
                body += "License ID: " + m_licenseID.ToString() + "%0D%0A";
                body += "Machine ID: " + m_license.GetLocalMachineCodeAsString() + "%0D%0A";
                MailTo( body );
            }
        } // bnOffline_Click()

        private void bmPurchase_Click(object sender, EventArgs e)
        {
            using ( BSSLog.Log.InfoCall() )
            {
                // Opens the ordering address from configuration with the shell's default handler.
                Process.Start(FileSureConfiguration.OrderOnLine);
            }
        }

        private void bnClipboard_Click(object sender, EventArgs e)
        {
            if (Clipboard.ContainsText())
            {
                // Setting the text raises TextChanged, which previews the pasted code.
                tbLicenseKey.Text = Clipboard.GetText();
            }
        }

        /// <summary>
        /// The file dialog open event handler. Opens a file a displays it.
        /// </summary>
        private void bnLoadFromFile_Click( object sender, EventArgs e )
        {
            using ( BSSLog.Log.InfoCall() )
            {
                if ( ofdLoadFile.ShowDialog() == DialogResult.OK )
                {
                    // Assigning the text raises TextChanged, so the loaded code is previewed right
                    // away.
                    string fileContents = UsefulFunctions.LoadFileToString( ofdLoadFile.FileName );
                    tbLicenseKey.Text = fileContents;
                }
            }
        }

        private void EnterLicenseDlg_VisibleChanged(object sender, EventArgs e)
        {
            // Recomputes button states whenever the dialog is shown or hidden.
            HandleGreyItems();
        }

        private void bnDeactivate_Click(object sender, EventArgs e)
        {
            using ( BSSLog.Log.InfoCall() )
            {
                // Only the Yes answer deactivates. The returned code is logged and mailed, and the
                // form is not refreshed afterwards.
                if (MessageBox.Show("If you deactivate this license, FileSure will release the license but " +
                                    "you will not be able to use it again on this computer.\n\nProceed?",
                                    "Are you sure?",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Exclamation) == DialogResult.Yes)
                {
                    string deactivateCode = m_license.Deactivate();
                    BSSLog.Log.Info("Deactivate result: " + deactivateCode);
                    string body = "Company name: " + m_companyName + "%0D%0A";
                    body += "Contact name: " + m_contactName + "%0D%0A";
                    body += "E-mail address: " + m_contactEmail + "%0D%0A";
                    body += "License ID: " + m_licenseID.ToString() + "%0D%0A";
                    body += "Deactivation code: " + deactivateCode + "%0D%0A";
                    MailTo( body );
                }
            }
        }

        private void bnCancel_Click(object sender, EventArgs e)
        {
            // The designer gives this button the DialogResult OK, so ShowDialog returns OK when
            // the user closes the dialog with it.
            Close();
        }

        private void bnProxy_Click( object sender, EventArgs e )
        {
            using ( BSSLog.Log.InfoCall() )
            {
                // The proxy dialog is shown modally and its result is not used.
                WebProxyDlg webProxyDlg = new WebProxyDlg();
                webProxyDlg.ShowDialog();
            }
        }
    }
}
