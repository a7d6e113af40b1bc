/*
 * Asks the passcode question stored in the application settings, with a masked answer box. OK
 * compares the trimmed answer with the stored answer, ignoring case, and closes with OK on a
 * match. A wrong answer shows a message and closes with Cancel, so the caller gets one try each
 * time the dialog is shown.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using QuataLix.Properties;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>Asks the passcode question; ShowDialog gives OK only for the right answer.</summary>
	public class EnterPassCodeDlg : Form
	{
		private TextBox tbAnswer;

		//-------------------------------------------------------------------
		public EnterPassCodeDlg()
		{
			Text = "Enter Passcode";
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterParent;
			MinimizeBox = MaximizeBox = false;
			ClientSize = new Size(360, 110);

			// The question and answer come from the application settings, not from ICEConfig,
			// which has its own PassCodeQuestion and PassCodeAnswer.
			Label lblQuestion = new Label { Text = Settings.Default.PassCodeQuestion, Bounds = new Rectangle(12, 12, 336, 30) };
			tbAnswer = new TextBox { Bounds = new Rectangle(12, 45, 336, 20), UseSystemPasswordChar = true };
			Button bnOK = new Button { Text = "OK", Bounds = new Rectangle(192, 78, 75, 23) };
			Button bnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Bounds = new Rectangle(273, 78, 75, 23) };
			bnOK.Click += new EventHandler(bnOK_Click);
			Controls.AddRange(new Control[] { lblQuestion, tbAnswer, bnOK, bnCancel });
			AcceptButton = bnOK;
			CancelButton = bnCancel;
		}
		//-------------------------------------------------------------------
		private void bnOK_Click(object sender, EventArgs e)
		{
			// Both sides are trimmed and compared ignoring case, so " Rover " matches a stored
			// "rover".
			if (string.Compare(tbAnswer.Text.Trim(), Settings.Default.PassCodeAnswer.Trim(), true) == 0)
			{
				DialogResult = DialogResult.OK;
			}
			else
			{
				MessageBox.Show("That is not the answer.", "Wrong passcode");
				DialogResult = DialogResult.Cancel;
			}
		}
	}
}
