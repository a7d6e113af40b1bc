// Stand-in for the payment web service PaymentProcessing.asmx and its web-reference proxy
// QuataLix.PaymentProcessor.PaymentProcessing (the service can't be had): it takes no payment, so it
// answers every payment as not paid and finds no renewal.
using System;

namespace QuataLix.PaymentProcessor
{
	public class PaymentProcessing
	{
		/// <summary>The address of the web service (QuataLix's setting QuataLix_PaymentProcessor_PaymentProcessing).</summary>
		public string Url { get; set; }

		/// <summary>Charges the card for the subscription; false with the reason when it is not paid.</summary>
		public bool SubmitPayment(string contactName, string email, string cardNumber, string expiry, string securityCode, out string message)
		{
			message = string.Format("The payment service at {0} did not take the payment: not paid.", Url);
			return false;
		}

		/// <summary>True when the licence of the contact was renewed (paid) lately.</summary>
		public bool CheckForRenewal(string contactName)
		{
			return false;
		}
	}
}
