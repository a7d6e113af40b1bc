/*
 * Shows a borderless, topmost picture with a caption, centred on screen. A timer started in the
 * constructor closes it once after the given delay.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using QuataLix.Properties;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>The PC-Condom picture, shown when protection comes on; it closes itself after the given seconds.</summary>
	public class Splash : Form
	{
		/// <summary>
		/// This is the Windows Forms timer, so Tick runs on the UI thread and may call Close
		/// directly.
		/// </summary>
		private Timer m_tmClose = new Timer();

		//-------------------------------------------------------------------
		public Splash(int iCloseAfterSeconds)
		{
			FormBorderStyle = FormBorderStyle.None;
			StartPosition = FormStartPosition.CenterScreen;
			ShowInTaskbar = false;
			TopMost = true;
			ClientSize = new Size(320, 200);

			Label lblTitle = new Label { Text = "PC-Condom from DorleMex Software", Dock = DockStyle.Bottom, TextAlign = ContentAlignment.MiddleCenter };
			PictureBox pbPicture = new PictureBox { Image = Resources.PC_Condom, SizeMode = PictureBoxSizeMode.Zoom, Dock = DockStyle.Fill };
			Controls.Add(pbPicture);
			Controls.Add(lblTitle);

			// Delays below one second are raised to one second; for example, 0 gives an interval
			// of 1000 ms and 5 gives 5000 ms.
			m_tmClose.Interval = Math.Max(1, iCloseAfterSeconds) * 1000;
			m_tmClose.Tick += new EventHandler(m_tmClose_Tick);
			m_tmClose.Start();
		}
		//-------------------------------------------------------------------
		private void m_tmClose_Tick(object sender, EventArgs e)
		{
			// Stopping first keeps a second tick from firing on a form that is closing.
			m_tmClose.Stop();
			Close();
		}
	}
}
