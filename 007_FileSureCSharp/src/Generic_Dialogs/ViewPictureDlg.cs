/*
 * Shows one image in a resizable dialog sized to fit it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>Shows a picture (such as an explanation of the user-name wildcards) at its own size.</summary>
    public class ViewPictureDlg : Form
    {
        private PictureBox pbPicture;
        private Button bnClose;

        public ViewPictureDlg(Image picture)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                pbPicture.Image = picture;
                // A null image keeps the designed 200 × 156. A 100 × 50 image gives 200 × 110,
                // because the width never drops below 200.
                if (picture != null)
                    ClientSize = new Size(Math.Max(200, picture.Width + 24), picture.Height + 60);
            }
        }

        private void InitializeComponent()
        {
            this.pbPicture = new PictureBox();
            this.bnClose = new Button();
            this.SuspendLayout();
            this.pbPicture.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.pbPicture.Location = new Point(12, 12);
            this.pbPicture.Size = new Size(176, 100);
            this.pbPicture.SizeMode = PictureBoxSizeMode.CenterImage;
            this.pbPicture.Name = "pbPicture";
            this.bnClose.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.bnClose.DialogResult = DialogResult.OK;
            this.bnClose.Location = new Point(113, 121);
            this.bnClose.Size = new Size(75, 23);
            this.bnClose.Name = "bnClose";
            this.bnClose.Text = "Close";
            this.AcceptButton = this.bnClose;
            this.CancelButton = this.bnClose;
            this.ClientSize = new Size(200, 156);
            this.Controls.Add(this.pbPicture);
            this.Controls.Add(this.bnClose);
            this.Name = "ViewPictureDlg";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Explanation";
            this.ResumeLayout(false);
        }
    }
}
