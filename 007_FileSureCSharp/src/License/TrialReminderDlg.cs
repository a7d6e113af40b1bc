/*
 * Runs a modal trial-reminder dialog for a license object and reports the user's choice through
 * DialogResult. The constructor stores the service and license and builds the product-named texts.
 * Load copies the remaining and maximum trial days into the progress bar and label. The buttons
 * then close the dialog with OK to continue, close it with Abort to exit, or open the
 * license-entry dialog and re-read the license.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using LogicNP.CryptoLicensing;

using Infragistics.Win.Misc;
using Infragistics.Win;
using FileSureCommon;
using FileSureInterface;
using static Utility.RALRAREXLog;

namespace FileSureCSharp.License
{
	public class TrialReminderDlg : System.Windows.Forms.Form
	{
		private const int CP_NOCLOSE_BUTTON = 0x200;

		FileSureCryptoLicense m_license;
		IFileSureService m_iFileSureService;
		private System.ComponentModel.IContainer components;
		internal UltraButton bnEnterLicense;
		private System.Windows.Forms.ProgressBar pbDaysLeft;
		private System.Windows.Forms.Label lblDaysLeft;
		internal UltraButton bnContinue;
		internal UltraButton bnExit;
		private System.Windows.Forms.Label lblThankYou;
		private System.Windows.Forms.Label lblTrialText;
		private System.Windows.Forms.Label lblEnterLicense;
		private System.Windows.Forms.Label lblExit;

		public TrialReminderDlg(IFileSureService iFileSureService, FileSureCryptoLicense license)
		{
			using(Log.InfoCall())
			{
				this.InitializeComponent();

				// save privates
				this.m_iFileSureService = iFileSureService;
				this.m_license = license;

				// form text
				this.Text = FileSureConfiguration.ProductName;

				// form texts
				lblThankYou.Text = "Thank you for evaluating " + FileSureConfiguration.ProductName; 
				lblTrialText.Text = "To continue your evaluation of " + FileSureConfiguration.ProductName + ", click the 'Continue evaluation' button below.";
				lblEnterLicense.Text = "If you have a license for " + FileSureConfiguration.ProductName + ", click the 'Enter license' button below to enter it and unlock the product."; 
				lblExit.Text = "To exit " + FileSureConfiguration.ProductName + ", click the 'Exit program' button below.";
			}
		}

		// disable the form's close box
		protected override CreateParams CreateParams
		{
			get
			{
				CreateParams cp = base.CreateParams;
				// OR-ing keeps the base window class styles and adds only the no-close flag.
				cp.ClassStyle |= CP_NOCLOSE_BUTTON;
				return cp;
			}
		}

		/// <summary>
		/// Maximum is set before Value because a ProgressBar rejects a Value above its Maximum;
		/// with 30 max and 12 left the bar shows 12/30 and the label "12 of 30 days remaining.". At
		/// 0 days Continue is disabled, leaving only Enter license or Exit.
		/// </summary>
		private void LicenseToForm()
		{
			using(Log.InfoCall())
			{
				// days remaining progress bar
				pbDaysLeft.Maximum = (int) m_license.MaxUsageDays;
				Int32 remainingUsageDays = m_license.RemainingUsageDays;
				pbDaysLeft.Value = remainingUsageDays;

				// continue trial button
				bnContinue.Enabled = remainingUsageDays > 0;

				// days left label
				lblDaysLeft.Text = string.Format(@"{0} of {1} days remaining.", remainingUsageDays, m_license.MaxUsageDays);
			}
		}

		private void TrialReminderDlg_Load(object sender, EventArgs e)
		{
			using(Log.InfoCall())
			{
				LicenseToForm();

				// bring to front
				BringToFront();
			}
		}

		#region Events

		/// <summary>
		/// Setting DialogResult on a modal form closes it; Escape also lands here because this
		/// button is the form's CancelButton.
		/// </summary>
		private void bnContinue_Click(object sender, EventArgs e)
		{
			using(Log.InfoCall())
			{
				// close & continue
				this.DialogResult = DialogResult.OK;
			}
		}

		private void bnExit_Click(object sender, EventArgs e)
		{
			using(Log.InfoCall())
			{
				// close & exit
				this.DialogResult = DialogResult.Abort;
				this.Close();
			}
		}

		private void bnEnterLicense_Click(object sender, EventArgs e)
		{
			using(Log.InfoCall())
			{	
				EnterLicenseDlg enterLicenseDlg = new EnterLicenseDlg(this.m_iFileSureService, m_license);
				enterLicenseDlg.ShowDialog();
		
				// load updated license
				m_license.Load();
				if(m_license.IsEvaluationLicense())
				{
					LicenseToForm();
				}
				else
				{
					this.DialogResult = DialogResult.OK;
					this.Close();
				}
			}
		}
		#endregion // Events

		#region Dispose
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion

		#region Windows Form Designer generated code
		/// <summary>
		/// The texts set here are replaced by the constructor and LicenseToForm before the form is
		/// shown.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TrialReminderDlg));
			this.bnEnterLicense = new Infragistics.Win.Misc.UltraButton();
			this.pbDaysLeft = new System.Windows.Forms.ProgressBar();
			this.lblDaysLeft = new System.Windows.Forms.Label();
			this.bnContinue = new Infragistics.Win.Misc.UltraButton();
			this.bnExit = new Infragistics.Win.Misc.UltraButton();
			this.lblThankYou = new System.Windows.Forms.Label();
			this.lblTrialText = new System.Windows.Forms.Label();
			this.lblEnterLicense = new System.Windows.Forms.Label();
			this.lblExit = new System.Windows.Forms.Label();
			this.SuspendLayout();
			// 
			// bnEnterLicense
			// 
			this.bnEnterLicense.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
			this.bnEnterLicense.Location = new System.Drawing.Point(181, 180);
			this.bnEnterLicense.Name = "bnEnterLicense";
			this.bnEnterLicense.Size = new System.Drawing.Size(100, 23);
			this.bnEnterLicense.TabIndex = 1;
			this.bnEnterLicense.Text = "Enter license";
			this.bnEnterLicense.UseMnemonic = false;
			this.bnEnterLicense.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnEnterLicense.Click += new System.EventHandler(this.bnEnterLicense_Click);
			// 
			// pbDaysLeft
			// 
			this.pbDaysLeft.Location = new System.Drawing.Point(7, 25);
			this.pbDaysLeft.Name = "pbDaysLeft";
			this.pbDaysLeft.Size = new System.Drawing.Size(128, 23);
			this.pbDaysLeft.TabIndex = 19;
			// 
			// lblDaysLeft
			// 
			this.lblDaysLeft.AutoSize = true;
			this.lblDaysLeft.Location = new System.Drawing.Point(7, 9);
			this.lblDaysLeft.Name = "lblDaysLeft";
			this.lblDaysLeft.Size = new System.Drawing.Size(128, 13);
			this.lblDaysLeft.TabIndex = 20;
			this.lblDaysLeft.Text = "91 of 100 days remaining.";
			// 
			// bnContinue
			// 
			this.bnContinue.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
			this.bnContinue.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.bnContinue.Location = new System.Drawing.Point(181, 94);
			this.bnContinue.Name = "bnContinue";
			this.bnContinue.Size = new System.Drawing.Size(100, 23);
			this.bnContinue.TabIndex = 0;
			this.bnContinue.Text = "Continue trial";
			this.bnContinue.UseMnemonic = false;
			this.bnContinue.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnContinue.Click += new System.EventHandler(this.bnContinue_Click);
			// 
			// bnExit
			// 
			this.bnExit.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
			this.bnExit.Location = new System.Drawing.Point(181, 264);
			this.bnExit.Name = "bnExit";
			this.bnExit.Size = new System.Drawing.Size(100, 23);
			this.bnExit.TabIndex = 2;
			this.bnExit.Text = "Exit program";
			this.bnExit.UseMnemonic = false;
			this.bnExit.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnExit.Click += new System.EventHandler(this.bnExit_Click);
			// 
			// lblThankYou
			// 
			this.lblThankYou.AutoSize = true;
			this.lblThankYou.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblThankYou.Location = new System.Drawing.Point(181, 9);
			this.lblThankYou.Name = "lblThankYou";
			this.lblThankYou.Size = new System.Drawing.Size(221, 13);
			this.lblThankYou.TabIndex = 23;
			this.lblThankYou.Text = "Thank you for evaluating FileSure 3.0";
			// 
			// lblTrialText
			// 
			this.lblTrialText.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblTrialText.Location = new System.Drawing.Point(181, 58);
			this.lblTrialText.Name = "lblTrialText";
			this.lblTrialText.Size = new System.Drawing.Size(303, 33);
			this.lblTrialText.TabIndex = 24;
			this.lblTrialText.Text = "To continue your evaluation of FileSure, click the \'Continue evaluation\' button be" +
				"low.";
			// 
			// lblEnterLicense
			// 
			this.lblEnterLicense.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblEnterLicense.Location = new System.Drawing.Point(181, 144);
			this.lblEnterLicense.Name = "lblEnterLicense";
			this.lblEnterLicense.Size = new System.Drawing.Size(303, 33);
			this.lblEnterLicense.TabIndex = 25;
			this.lblEnterLicense.Text = "If you have a license for FileSure, click the \'Enter license\' button below to ent" +
				"er it and unlock the product.";
			// 
			// lblExit
			// 
			this.lblExit.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblExit.Location = new System.Drawing.Point(181, 242);
			this.lblExit.Name = "lblExit";
			this.lblExit.Size = new System.Drawing.Size(303, 19);
			this.lblExit.TabIndex = 26;
			this.lblExit.Text = "To exit FileSure, click the \'Exit program\' button below.";
			// 
			// TrialReminderDlg
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.bnContinue;
			this.ClientSize = new System.Drawing.Size(492, 306);
			this.Controls.Add(this.lblExit);
			this.Controls.Add(this.lblEnterLicense);
			this.Controls.Add(this.lblTrialText);
			this.Controls.Add(this.lblThankYou);
			this.Controls.Add(this.bnExit);
			this.Controls.Add(this.bnContinue);
			this.Controls.Add(this.lblDaysLeft);
			this.Controls.Add(this.pbDaysLeft);
			this.Controls.Add(this.bnEnterLicense);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "TrialReminderDlg";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "FileSure 3.0 ";
			this.Load += new System.EventHandler(this.TrialReminderDlg_Load);
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion

	}
}
