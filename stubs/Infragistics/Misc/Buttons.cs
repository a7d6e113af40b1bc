// Stand-in for Infragistics.Win.Misc.UltraButton, UltraLabel and UltraPictureBox's neighbours
// (Infragistics NetAdvantage, not served), built on Button and Label: a button is a WinForms button
// (the form's AcceptButton or CancelButton, setting the form's DialogResult before its Click, doing
// nothing when disabled), showing its appearance's image and colours.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button
    {
        private Appearance m_appearance = new Appearance();
        private Size m_imageSize = new Size(16, 16);

        public UltraButton()
        {
            UseVisualStyleBackColor = true;
        }

        public AppearanceBase Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value as Appearance ?? new Appearance();
                m_appearance.ApplyTo(this);
                ShowImage();
            }
        }

        public Size ImageSize
        {
            get { return m_imageSize; }
            set { m_imageSize = value; ShowImage(); }
        }

        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool ShowFocusRect { get; set; } = true;
        public bool ShowOutline { get; set; } = true;
        public DefaultableBoolean UseOsThemes { get; set; }

        private void ShowImage()
        {
            if (m_appearance.Image is Image image && m_imageSize.Width > 0 && m_imageSize.Height > 0)
            {
                Image = new Bitmap(image, m_imageSize);
                ImageAlign = m_appearance.ImageHAlign == HAlign.Center ? ContentAlignment.MiddleCenter : ContentAlignment.MiddleLeft;
                TextImageRelation = m_appearance.ImageHAlign == HAlign.Center ? TextImageRelation.Overlay : TextImageRelation.ImageBeforeText;
            }
        }
    }

    public class UltraLabel : Label
    {
        private Appearance m_appearance = new Appearance();

        public AppearanceBase Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value as Appearance ?? new Appearance();
                m_appearance.ApplyTo(this);
                TextAlign = m_appearance.TextAlign(TextAlign);
                if (m_appearance.Image is Image image)
                {
                    Image = image;
                    ImageAlign = ContentAlignment.MiddleLeft;
                }
            }
        }

        public UIElementBorderStyle BorderStyleInner { get; set; }
        public UIElementBorderStyle BorderStyleOuter { get; set; }

        /// <summary>Whether long text wraps onto more lines (it does unless set false).</summary>
        public bool WrapText { get; set; } = true;
    }
}
