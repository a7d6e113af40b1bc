// Stand-in for Infragistics.Win.Misc.UltraExpandableGroupBox and its panel
// (Infragistics NetAdvantage, not served), built on GroupBox and Panel. The expandable group box
// shrinks to its caption when collapsed; clicking its caption toggles it.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraExpandableGroupBoxPanel : Panel
    {
    }

    public class UltraExpandableGroupBox : GroupBox, ISupportInitialize
    {
        private const int CollapsedHeight = 20;
        private bool m_bExpanded = true;
        private Size m_expandedSize;
        private bool m_bInitializing;

        public bool Expanded
        {
            get { return m_bExpanded; }
            set
            {
                if (value == m_bExpanded)
                    return;
                if (!value)
                    m_expandedSize = Size;
                // This stub raises no event when the expanded state changes, unlike
                // UltraExpandableGroupBox, which raises ExpandedStateChanging and
                // ExpandedStateChanged.
                m_bExpanded = value;
                if (!m_bInitializing)
                    ApplyExpanded();
            }
        }

        /// <summary>The size the box has when expanded.</summary>
        public Size ExpandedSize
        {
            get { return m_bExpanded ? Size : m_expandedSize; }
            set { m_expandedSize = value; if (m_bExpanded && !m_bInitializing) Size = value; }
        }

        private void ApplyExpanded()
        {
            foreach (Control child in Controls)
                child.Visible = m_bExpanded;
            if (m_bExpanded)
            {
                if (!m_expandedSize.IsEmpty)
                    Size = m_expandedSize;
            }
            else
            {
                Height = CollapsedHeight;
            }
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Y < CollapsedHeight)
                Expanded = !Expanded;
        }

        public void BeginInit()
        {
            m_bInitializing = true;
        }

        public void EndInit()
        {
            m_bInitializing = false;
            if (m_expandedSize.IsEmpty)
                m_expandedSize = Size;
            if (!m_bExpanded)
                ApplyExpanded();
        }
    }
}
