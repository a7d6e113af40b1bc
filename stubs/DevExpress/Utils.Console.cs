// Stand-in for the DevExpress.Utils tooltip members the FileSure console's (006) machine gauges use:
// the controller asks its GetActiveObjectInfo handlers what lies under the pointer and shows the
// text they give.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum ToolTipType
    {
        Default,
        Standard,
        SuperTip,
    }

    public enum ToolTipIconType
    {
        None,
        Application,
        Information,
        Warning,
        Error,
    }

    public class ToolTipControlInfo
    {
        public ToolTipControlInfo(object obj, string text, bool immediateToolTip)
            : this(obj, text, immediateToolTip, ToolTipIconType.None)
        {
        }

        public ToolTipControlInfo(object obj, string text, bool immediateToolTip, ToolTipIconType iconType)
        {
            Object = obj;
            Text = text;
            ImmediateToolTip = immediateToolTip;
            IconType = iconType;
        }

        public object Object { get; }
        public string Text { get; }
        public bool ImmediateToolTip { get; }
        /// <summary>
        /// IconType is kept but ShowFor never reads it, so no icon is shown beside the text, unlike
        /// DevExpress, which draws the icon in the hint.
        /// </summary>
        public ToolTipIconType IconType { get; }
    }

    public class ToolTipControllerGetActiveObjectInfoEventArgs : EventArgs
    {
        public ToolTipControllerGetActiveObjectInfoEventArgs(Control control, Point position)
        {
            SelectedControl = control;
            ControlMousePosition = position;
        }

        public Control SelectedControl { get; }
        public Point ControlMousePosition { get; }
        public ToolTipControlInfo Info { get; set; }
    }

    public delegate void ToolTipControllerGetActiveObjectInfoEventHandler(object sender, ToolTipControllerGetActiveObjectInfoEventArgs e);

    public partial class ToolTipController
    {
        private object m_shownObject;

        public event ToolTipControllerGetActiveObjectInfoEventHandler GetActiveObjectInfo;

        /// <summary>
        /// ToolTipType is only stored. The stub always shows a plain WinForms ToolTip, whereas
        /// DevExpress uses the type to choose between standard tooltips and SuperTips.
        /// </summary>
        public ToolTipType ToolTipType { get; set; }

        public int AutoPopDelay
        {
            get { return m_toolTip.AutoPopDelay; }
            set { m_toolTip.AutoPopDelay = value; }
        }

        /// <summary>Shows the tooltip of the object at the position of the control, as the GetActiveObjectInfo handlers give it.</summary>
        public void ShowFor(Control control, Point position)
        {
            var e = new ToolTipControllerGetActiveObjectInfoEventArgs(control, position);
            GetActiveObjectInfo?.Invoke(this, e);
            if (e.Info == null)
            {
                HideHint();
                m_shownObject = null;
                return;
            }
            if (ReferenceEquals(e.Info.Object, m_shownObject) && m_shownOn == control)
                return;
            m_shownObject = e.Info.Object;
            m_shownOn = control;
            m_toolTip.Show(e.Info.Text, control, position + new Size(12, 16), m_toolTip.AutoPopDelay);
        }
    }
}
