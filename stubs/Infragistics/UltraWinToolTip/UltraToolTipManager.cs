// Stand-in for Infragistics.Win.UltraWinToolTip (UltraToolTipManager and UltraToolTipInfo;
// Infragistics NetAdvantage, not served), built on ToolTip: a control's tip has a title and text and
// shows on hover, or at once through ShowToolTip.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolTip
{
    public class UltraToolTipInfo
    {
        public UltraToolTipInfo()
        {
        }

        public UltraToolTipInfo(string toolTipText, ToolTipImage toolTipImage, string toolTipTitle, DefaultableBoolean enabled)
        {
            ToolTipText = toolTipText;
            ToolTipImage = toolTipImage;
            ToolTipTitle = toolTipTitle;
            Enabled = enabled;
        }

        public string ToolTipText { get; set; } = "";
        public string ToolTipTitle { get; set; } = "";
        public ToolTipImage ToolTipImage { get; set; }
        public DefaultableBoolean Enabled { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
    }

    public class UltraToolTipManager : Component
    {
        private readonly ToolTip m_toolTip = new ToolTip();
        private readonly Dictionary<Control, UltraToolTipInfo> m_tips = new Dictionary<Control, UltraToolTipInfo>();

        public UltraToolTipManager()
        {
        }

        public UltraToolTipManager(IContainer container) : this()
        {
            container?.Add(this);
        }

        public Control ContainingControl { get; set; }

        /// <summary>How long a tip stays, in milliseconds; 0 until the pointer leaves.</summary>
        public int AutoPopDelay { get; set; } = 5000;

        public UltraToolTipInfo GetUltraToolTip(Control control)
        {
            m_tips.TryGetValue(control, out UltraToolTipInfo info);
            return info;
        }

        public void SetUltraToolTip(Control control, UltraToolTipInfo info)
        {
            m_tips[control] = info;
            m_toolTip.SetToolTip(control, info == null || info.Enabled == DefaultableBoolean.False ? null : info.ToolTipText);
        }

        /// <summary>Shows the control's tip now, below it.</summary>
        public void ShowToolTip(Control control)
        {
            if (!m_tips.TryGetValue(control, out UltraToolTipInfo info) || info == null)
                return;
            m_toolTip.ToolTipTitle = info.ToolTipTitle;
            m_toolTip.ToolTipIcon = info.ToolTipImage == ToolTipImage.Info ? ToolTipIcon.Info
                : info.ToolTipImage == ToolTipImage.Warning ? ToolTipIcon.Warning
                : info.ToolTipImage == ToolTipImage.Error ? ToolTipIcon.Error : ToolTipIcon.None;
            if (AutoPopDelay > 0)
                m_toolTip.Show(info.ToolTipText, control, new Point(0, control.Height), AutoPopDelay);
            else
                m_toolTip.Show(info.ToolTipText, control, new Point(0, control.Height));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_toolTip.Dispose();
            base.Dispose(disposing);
        }
    }
}
