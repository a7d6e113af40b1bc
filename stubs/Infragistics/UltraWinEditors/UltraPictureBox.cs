// Stand-in for the Infragistics UltraPictureBox (Infragistics.Win.UltraWinEditors.UltraPictureBox): a control
// that shows its DefaultImage centred; like a picture box it takes no focus, so key presses reach its form.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public partial class UltraPictureBox : Control
    {
        private Image m_defaultImage;

        public UltraPictureBox()
        {
            SetStyle(ControlStyles.Selectable, false);
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true);
        }

        public Color BorderShadowColor { get; set; }

        public Image DefaultImage
        {
            get { return m_defaultImage; }
            set { m_defaultImage = value; Invalidate(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (m_defaultImage != null)
                e.Graphics.DrawImage(m_defaultImage, (ClientSize.Width - m_defaultImage.Width) / 2, (ClientSize.Height - m_defaultImage.Height) / 2,
                    m_defaultImage.Width, m_defaultImage.Height);
        }
    }
}
