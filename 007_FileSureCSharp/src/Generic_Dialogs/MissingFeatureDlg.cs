/*
 * Shows which edition contains a feature, with the feature's text in a read-only box. Order opens
 * the configured order address, and if that fails, the address appears in a message box instead.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using FileSureCommon;
using Utility;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>Tells the user that a feature needs a higher edition of the product, and offers to order it.</summary>
    public partial class MissingFeatureDlg : Form
    {
        public MissingFeatureDlg(string productName, string featureInfo)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                lbTitle.Text = "This feature is part of " + productName + ".";
                tbInfo.Text = featureInfo;
            }
        }

        private void bnOrder_Click(object sender, EventArgs e)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                try
                {
                    // Process.Start hands the address to the shell, which opens it with the
                    // default handler. Any exception falls through to the catch.
                    Process.Start(FileSureConfiguration.OrderOnLine);
                }
                catch (Exception ex)
                {
                    RALRAREXLog.Log.Error(ex);
                    MessageBox.Show("Please visit " + FileSureConfiguration.OrderOnLine, FileSureConfiguration.ProductName);
                }
            }
        }
    }
}
