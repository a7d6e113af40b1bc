// Stand-in for Infragistics.Win.UltraWinTabControl (UltraTabControl and its tabs and pages;
// Infragistics NetAdvantage, not served): a strip of tab buttons over the selected tab's page, with
// the shared controls shown on every page. A hidden tab has no button.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabControl
{
    public enum ViewStyle
    {
        Default,
        Standard,
        Office2003,
        Office2007,
        VisualStudio2005,
        VisualStudio,
    }

    public class UltraTabPageControl : Panel
    {
    }

    public class UltraTabSharedControlsPage : Panel
    {
    }

    public partial class UltraTab
    {
        private bool m_bVisible = true;
        private string m_text = "";

        public UltraTab()
        {
        }

        public UltraTab(string key, string text)
        {
            Key = key;
            m_text = text;
        }

        public string Key { get; set; } = "";
        public UltraTabPageControl TabPage { get; set; }

        public string Text
        {
            get { return m_text; }
            set { m_text = value; Owner?.ShowTabs(); }
        }

        public bool Visible
        {
            get { return m_bVisible; }
            set { m_bVisible = value; Owner?.ShowTabs(); }
        }

        internal UltraTabControl Owner { get; set; }
    }

    public class UltraTabsCollection : List<UltraTab>
    {
        private readonly UltraTabControl m_owner;

        internal UltraTabsCollection(UltraTabControl owner)
        {
            m_owner = owner;
        }

        public new void AddRange(IEnumerable<UltraTab> tabs)
        {
            foreach (UltraTab tab in tabs)
            {
                tab.Owner = m_owner;
                Add(tab);
            }
            m_owner.ShowTabs();
        }
    }

    public partial class UltraTabControl : Control, ISupportInitialize
    {
        private readonly FlowLayoutPanel m_strip;
        private readonly List<Control> m_sharedControls = new List<Control>();
        private UltraTab m_selectedTab;

        public event SelectedTabChangedEventHandler SelectedTabChanged;

        public UltraTabControl()
        {
            Tabs = new UltraTabsCollection(this);
            m_strip = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 24, WrapContents = false, Padding = new Padding(0), Margin = new Padding(0) };
            Controls.Add(m_strip);
        }

        public UltraTabsCollection Tabs { get; private set; }
        public ViewStyle ViewStyle { get; set; }
        public UltraTabSharedControlsPage SharedControlsPage { get; set; }

        /// <summary>The controls shown on every tab's page.</summary>
        public List<Control> SharedControls
        {
            get { return m_sharedControls; }
        }

        public UltraTab SelectedTab
        {
            get { return m_selectedTab; }
            set { Select(value); }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            ShowTabs();
        }

        internal void ShowTabs()
        {
            m_strip.Controls.Clear();
            foreach (UltraTab tab in Tabs.Where(t => t.Visible))
            {
                UltraTab target = tab;
                var button = new RadioButton { Appearance = System.Windows.Forms.Appearance.Button, Text = tab.Text, AutoSize = true, Checked = tab == m_selectedTab, Margin = new Padding(1, 0, 1, 0) };
                button.Click += (sender, e) => Select(target);
                m_strip.Controls.Add(button);
            }
            if (m_selectedTab == null || !m_selectedTab.Visible)
                Select(Tabs.FirstOrDefault(t => t.Visible));
        }

        private void Select(UltraTab tab)
        {
            if (tab == null)
                return;
            bool changed = tab != m_selectedTab;
            m_selectedTab = tab;
            foreach (UltraTab other in Tabs)
            {
                if (other.TabPage == null)
                    continue;
                bool selected = other == tab;
                if (selected)
                {
                    other.TabPage.Bounds = new Rectangle(0, m_strip.Height, ClientSize.Width, Math.Max(0, ClientSize.Height - m_strip.Height));
                    other.TabPage.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
                    foreach (Control shared in m_sharedControls)
                        other.TabPage.Controls.Add(shared);
                }
                other.TabPage.Visible = selected;
            }
            tab.TabPage?.BringToFront();
            foreach (RadioButton button in m_strip.Controls)
                button.Checked = button.Text == tab.Text;
            if (changed)
                SelectedTabChanged?.Invoke(this, new SelectedTabChangedEventArgs(tab));
        }
    }
}
