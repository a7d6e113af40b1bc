/*
 * Shows a multiline box for pasting in a licence text. OK hands the text to
 * ICECommon.InstallLicense, which stores it only if its signature verifies, and on success the
 * dialog closes with OK. A text that fails shows an error and leaves the dialog open.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FileSureInterface;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>Takes a licence pasted in; it is kept only when it verifies.</summary>
	public class CustomLicenseDlg : Form
	{
		private TextBox tbLicense;

		//-------------------------------------------------------------------
		public CustomLicenseDlg(IFileSureService iService)
		{
			Text = "Enter custom license";
			StartPosition = FormStartPosition.CenterParent;
			ClientSize = new Size(420, 240);

			tbLicense = new TextBox { Multiline = true, ScrollBars = ScrollBars.Vertical, Dock = DockStyle.Fill };
			Panel pnButtons = new Panel { Dock = DockStyle.Bottom, Height = 32 };
			Button bnOK = new Button { Text = "OK", Bounds = new Rectangle(252, 5, 75, 23) };
			Button bnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Bounds = new Rectangle(333, 5, 75, 23) };
			bnOK.Click += new EventHandler(bnOK_Click);
			pnButtons.Controls.AddRange(new Control[] { bnOK, bnCancel });

			// The fill box is added before the bottom panel because docking lays out the
			// last-added control first. The panel therefore takes the bottom strip, and the box
			// fills the space that is left.
			Controls.Add(tbLicense);
			Controls.Add(pnButtons);
			CancelButton = bnCancel;
		}
		//-------------------------------------------------------------------
		private void bnOK_Click(object sender, EventArgs e)
		{
			if (ICECommon.InstallLicense(tbLicense.Text))
			{
				DialogResult = DialogResult.OK;
			}
			else
			{
				MessageBox.Show("This license is not valid.", "License");
			}
		}
	}
}
