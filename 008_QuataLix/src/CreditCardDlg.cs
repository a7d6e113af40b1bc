/*
 * Collects card details in five rows of text boxes and submits them to the payment web service at
 * the URL held in the application settings. On a refusal or an exception the reason is shown and
 * the dialog stays open for another try. On success the virtual Paid hook runs, a thank-you is
 * shown, and the dialog closes with OK. AddCreditCardDlg reuses the whole form and changes only
 * the title and the hook.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FileSureInterface;
using QuataLix.PaymentProcessor;
using QuataLix.Properties;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>Signs up: sends the card to the payment web service.</summary>
	public class CreditCardDlg : Form
	{
		protected IFileSureService m_iService;
		private TextBox tbName;
		private TextBox tbEmail;
		private TextBox tbCardNumber;
		private TextBox tbExpiry;
		private TextBox tbSecurityCode;

		//-------------------------------------------------------------------
		public CreditCardDlg(IFileSureService iService)
		{
			m_iService = iService;
			Text = "Sign up for ICE";
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterParent;
			MinimizeBox = MaximizeBox = false;
			ClientSize = new Size(340, 190);

			tbName = AddField("Name on card:", 0);
			tbEmail = AddField("Email:", 1);
			tbCardNumber = AddField("Card number:", 2);
			tbExpiry = AddField("Expires (MM/YY):", 3);
			tbSecurityCode = AddField("Security code:", 4);

			Button bnSubmit = new Button { Text = "Submit", Bounds = new Rectangle(172, 155, 75, 23) };
			Button bnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Bounds = new Rectangle(253, 155, 75, 23) };
			bnSubmit.Click += new EventHandler(bnSubmit_Click);
			Controls.AddRange(new Control[] { bnSubmit, bnCancel });
			AcceptButton = bnSubmit;
			CancelButton = bnCancel;
		}
		//-------------------------------------------------------------------
		private TextBox AddField(string strLabel, int iRow)
		{
			// Rows are 27 pixels apart and each label sits 3 pixels below its box; for example,
			// row 2 puts the box at y 66 and the label at y 69.
			TextBox tb = new TextBox { Bounds = new Rectangle(120, 12 + iRow * 27, 208, 20) };
			Controls.Add(new Label { Text = strLabel, Bounds = new Rectangle(12, 15 + iRow * 27, 105, 20) });
			Controls.Add(tb);
			return tb;
		}
		//-------------------------------------------------------------------
		private void bnSubmit_Click(object sender, EventArgs e)
		{
			string strMessage = "";
			// bPaid starts false, so an exception counts as a refusal, and the message shown is
			// then the exception's text.
			bool bPaid = false;

			try
			{
				PaymentProcessing payments = new PaymentProcessing();
				payments.Url = Settings.Default.QuataLix_PaymentProcessor_PaymentProcessing;
				// The fields go to the service exactly as typed, with no trimming or local checks.
				bPaid = payments.SubmitPayment(tbName.Text, tbEmail.Text, tbCardNumber.Text, tbExpiry.Text, tbSecurityCode.Text, out strMessage);
			}
			catch (Exception x)
			{
				Utility.RALRAREXLog.Error(x);
				strMessage = x.Message;
			}

			// Returning without setting DialogResult keeps the modal dialog open.
			if (!bPaid)
			{
				MessageBox.Show(strMessage, "Payment not accepted");
				return;
			}

			// The hook runs before the thank-you message and before setting DialogResult closes
			// the form.
			Paid();
			MessageBox.Show("Thank you. Your payment was accepted.", "Payment accepted");
			DialogResult = DialogResult.OK;
		}
		//-------------------------------------------------------------------
		protected virtual void Paid()
		{
		}
	}

	//-------------------------------------------------------------------
	/// <summary>Adds a card for the renewal of a licence in its grace period.</summary>
	public class AddCreditCardDlg : CreditCardDlg
	{
		//-------------------------------------------------------------------
		public AddCreditCardDlg(IFileSureService iService)
			: base(iService)
		{
			Text = "Add Payment";
		}
		//-------------------------------------------------------------------
		protected override void Paid()
		{
			// Marks in the user settings that a new card was added; Save writes the settings out
			// so the mark outlasts this run.
			Settings.Default.NewCardAdded = true;
			Settings.Default.Save();
		}
	}
}
