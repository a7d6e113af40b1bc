/*
 * Shows a fixed-size box with a picture, the product name and version, and the licence message
 * from ICECommon.CurrentLicense. The licence state that call returns is not used; only its message
 * text is shown.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FileSureInterface;
using QuataLix.Properties;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>The product, its version and the state of its licence.</summary>
	public class AboutDlg : Form
	{
		//-------------------------------------------------------------------
		public AboutDlg(IFileSureService iService)
		{
			string strLicense;
			// Runs before any control exists, so the message is ready to go into the label's text.
			ICECommon.CurrentLicense(iService, out strLicense);

			Text = "About ICE";
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterParent;
			MinimizeBox = MaximizeBox = false;
			ClientSize = new Size(360, 150);

			PictureBox pbPicture = new PictureBox { Image = Resources.PC_Condom, SizeMode = PictureBoxSizeMode.Zoom, Bounds = new Rectangle(12, 12, 64, 64) };
			Label lblAbout = new Label
			{
				Bounds = new Rectangle(88, 12, 260, 90),
				Text = "ICE - PC-Condom from DorleMex Software" + Environment.NewLine + "Version " + Application.ProductVersion
					+ Environment.NewLine + Environment.NewLine + strLicense,
			};
			Button bnOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Bounds = new Rectangle(273, 115, 75, 23) };
			Controls.AddRange(new Control[] { pbPicture, lblAbout, bnOK });
			// Enter and Esc both press OK, and its DialogResult closes the modal dialog.
			AcceptButton = CancelButton = bnOK;
		}
	}
}
