// Stand-in for the DevExpress.Utils and DevExpress.Data types the pivot dialog uses (not served):
// format and option enums, and ToolTipController, which shows a hint at the mouse pointer.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum FormatType
    {
        None,
        Numeric,
        DateTime,
        Custom,
    }

    public enum DefaultBoolean
    {
        True,
        False,
        Default,
    }

    public partial class ToolTipController : Component
    {
        private readonly ToolTip m_toolTip = new ToolTip();
        private Control m_shownOn;

        public ToolTipController()
        {
        }

        public ToolTipController(IContainer container)
        {
            container?.Add(this);
        }

        /// <summary>Shows the text beside the mouse pointer, over the control under it.</summary>
        public void ShowHint(string text)
        {
            Form form = Form.ActiveForm;
            if (form == null)
                return;
            Point client = form.PointToClient(Cursor.Position);
            Control under = form.GetChildAtPoint(client) ?? form;
            m_shownOn = under;
            m_toolTip.Show(text, under, under.PointToClient(Cursor.Position) + new Size(12, 16));
        }

        public void HideHint()
        {
            if (m_shownOn != null)
                m_toolTip.Hide(m_shownOn);
            m_shownOn = null;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_toolTip.Dispose();
            base.Dispose(disposing);
        }
    }
}

namespace DevExpress.Data
{
    /// <summary>How a summary combines its values.</summary>
    public enum SummaryItemType
    {
        Sum,
        Count,
    }
}
