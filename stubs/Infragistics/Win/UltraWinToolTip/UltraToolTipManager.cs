// Stand-in for Infragistics.Win.UltraWinToolTip (Infragistics is not served): tooltips with a title, an
// icon and colours for the controls of a form, shown through a WinForms ToolTip.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public enum ToolTipImage
    {
        Default,
        None,
        Info,
        Warning,
        Error,
        Custom,
    }
}

namespace Infragistics.Win.UltraWinToolTip
{
    public class UltraToolTipInfo
    {
        public string ToolTipText { get; set; }

        public ToolTipImage ToolTipImage { get; set; }

        public string ToolTipTitle { get; set; }

        public DefaultableBoolean Enabled { get; set; }

        public Appearance Appearance { get; } = new Appearance();

        public UltraToolTipInfo(string toolTipText, ToolTipImage toolTipImage, string toolTipTitle, DefaultableBoolean enabled)
        {
            ToolTipText = toolTipText;
            ToolTipImage = toolTipImage;
            ToolTipTitle = toolTipTitle;
            Enabled = enabled;
        }
    }

    public class UltraToolTipManager : Component
    {
        private readonly ToolTip m_toolTip;
        private readonly Dictionary<Control, UltraToolTipInfo> m_infos = new Dictionary<Control, UltraToolTipInfo>();

        public UltraToolTipManager(IContainer container)
        {
            m_toolTip = new ToolTip(container);
            container.Add(this);
        }

        public Control ContainingControl { get; set; }

        /// <summary>Milliseconds a shown tooltip stays; 0 keeps it until it is hidden or replaced.</summary>
        public int AutoPopDelay { get; set; } = 5000;

        /// <summary>
        /// Only records the info: Infragistics' manager shows the tip on its own when the mouse
        /// hovers over the control, while this stub shows nothing until ShowToolTip is called.
        /// </summary>
        public void SetUltraToolTip(Control control, UltraToolTipInfo info)
        {
            m_infos[control] = info;
        }

        /// <summary>Shows the control's tooltip beside the mouse.</summary>
        public void ShowToolTip(Control control)
        {
            if (!m_infos.TryGetValue(control, out UltraToolTipInfo info) || info.Enabled == DefaultableBoolean.False)
                return;

            m_toolTip.ToolTipTitle = info.ToolTipTitle ?? "";
            m_toolTip.ToolTipIcon = info.ToolTipImage == ToolTipImage.Info ? ToolTipIcon.Info
                : info.ToolTipImage == ToolTipImage.Warning ? ToolTipIcon.Warning
                : info.ToolTipImage == ToolTipImage.Error ? ToolTipIcon.Error : ToolTipIcon.None;
            if (!info.Appearance.BackColor.IsEmpty)
                m_toolTip.BackColor = info.Appearance.BackColor;
            if (!info.Appearance.ForeColor.IsEmpty)
                m_toolTip.ForeColor = info.Appearance.ForeColor;

            Point where = control.PointToClient(Control.MousePosition);
            where.Offset(0, Cursor.Current == null ? 16 : Cursor.Current.Size.Height);
            if (AutoPopDelay > 0)
                m_toolTip.Show(info.ToolTipText, control, where, AutoPopDelay);
            else
                m_toolTip.Show(info.ToolTipText, control, where);
        }
    }
}
