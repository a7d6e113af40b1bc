// Stand-in for DevComponents.DotNetBar.Wizard and WizardPage: a header with the page's title,
// description and image, the selected page, and a footer with Back, Next, Finish, Cancel and Help.
// Next raises NextButtonClick and, unless cancelled or the handler chose another page, shows the
// next page, remembering the one it left in PagesHistory; Back returns to the last remembered page
// (else the previous page); Finish raises FinishButtonClick, and Cancel closes the form with
// DialogResult.Cancel. A page's button states are Auto (Next on all but the last page, Finish on
// the last), True or False.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eWizardPageChangeSource
    {
        BackButton,
        NextButton,
        Code,
    }

    public class WizardPageChangeEventArgs : EventArgs
    {
        public WizardPageChangeEventArgs(WizardPage newPage, WizardPage oldPage, eWizardPageChangeSource source)
        {
            NewPage = newPage;
            OldPage = oldPage;
            PageChangeSource = source;
        }

        public WizardPage NewPage { get; private set; }
        public WizardPage OldPage { get; private set; }
        public eWizardPageChangeSource PageChangeSource { get; private set; }
    }

    public delegate void WizardPageChangeEventHandler(object sender, WizardPageChangeEventArgs e);

    public class WizardPage : Panel
    {
        private eWizardButtonState m_nextEnabled;
        private eWizardButtonState m_finishEnabled;
        private eWizardButtonState m_nextVisible;

        public event WizardPageChangeEventHandler AfterPageDisplayed;

        public string PageTitle { get; set; } = "";
        public string PageDescription { get; set; } = "";
        public bool AntiAlias { get; set; }

        public eWizardButtonState NextButtonEnabled
        {
            get { return m_nextEnabled; }
            set { m_nextEnabled = value; Owner?.UpdateButtons(); }
        }

        public eWizardButtonState FinishButtonEnabled
        {
            get { return m_finishEnabled; }
            set { m_finishEnabled = value; Owner?.UpdateButtons(); }
        }

        public eWizardButtonState NextButtonVisible
        {
            get { return m_nextVisible; }
            set { m_nextVisible = value; Owner?.UpdateButtons(); }
        }

        internal Wizard Owner { get; set; }

        internal void RaiseAfterPageDisplayed(WizardPageChangeEventArgs e)
        {
            AfterPageDisplayed?.Invoke(this, e);
        }
    }

    public class WizardPageCollection : Collection<WizardPage>
    {
        private readonly Wizard m_owner;

        internal WizardPageCollection(Wizard owner)
        {
            m_owner = owner;
        }

        public void AddRange(WizardPage[] pages)
        {
            foreach (WizardPage page in pages)
                Add(page);
        }

        protected override void InsertItem(int index, WizardPage item)
        {
            base.InsertItem(index, item);
            m_owner.PageAdded(item);
        }
    }

    public class Wizard : UserControl
    {
        private readonly Panel m_header;
        private readonly Label m_title;
        private readonly Label m_description;
        private readonly PictureBox m_image;
        private readonly Panel m_body;
        private readonly Panel m_footer;
        private readonly Button m_back;
        private readonly Button m_next;
        private readonly Button m_finish;
        private readonly Button m_cancel;
        private readonly Button m_help;
        private WizardPage m_selectedPage;

        public event CancelEventHandler NextButtonClick;
        public event CancelEventHandler FinishButtonClick;
        public event WizardPageChangeEventHandler WizardPageChanged;

        public Wizard()
        {
            WizardPages = new WizardPageCollection(this);
            m_title = new Label { AutoSize = false, Location = new Point(8, 6), Size = new Size(400, 20), Font = new Font(Font, FontStyle.Bold), BackColor = Color.Transparent };
            m_description = new Label { AutoSize = false, Location = new Point(20, 28), Size = new Size(400, 34), BackColor = Color.Transparent };
            m_image = new PictureBox { SizeMode = PictureBoxSizeMode.Zoom, Dock = DockStyle.Right, Width = 60 };
            m_header = new Panel { Dock = DockStyle.Top, Height = 66 };
            m_header.Controls.Add(m_title);
            m_header.Controls.Add(m_description);
            m_header.Controls.Add(m_image);
            m_header.Paint += (sender, e) => PaintBand(e, HeaderStyle, m_header);

            m_back = new Button { Text = "< Back", Size = new Size(75, 23) };
            m_next = new Button { Text = "Next >", Size = new Size(75, 23) };
            m_finish = new Button { Text = "Finish", Size = new Size(75, 23) };
            m_cancel = new Button { Text = "Cancel", Size = new Size(75, 23) };
            m_help = new Button { Text = "Help", Size = new Size(75, 23) };
            m_footer = new Panel { Dock = DockStyle.Bottom, Height = 36 };
            m_footer.Controls.AddRange(new Control[] { m_help, m_back, m_next, m_finish, m_cancel });
            m_footer.Layout += (sender, e) => LayoutFooter();
            m_footer.Paint += (sender, e) => PaintBand(e, FooterStyle, m_footer);
            m_back.Click += (sender, e) => PerformBack();
            m_next.Click += (sender, e) => NavigateNext();
            m_finish.Click += (sender, e) => PerformFinish();
            m_cancel.Click += (sender, e) => PerformCancel();

            m_body = new Panel { Dock = DockStyle.Fill };
            m_body.Layout += (sender, e) => LayoutPage();
            Controls.Add(m_body);
            Controls.Add(m_footer);
            Controls.Add(m_header);
            LayoutFooter();
        }

        public WizardPageCollection WizardPages { get; private set; }

        /// <summary>The pages left by Next (or pushed by the program), to which Back returns.</summary>
        public Stack<WizardPage> PagesHistory { get; } = new Stack<WizardPage>();

        public ElementStyle HeaderStyle { get; } = new ElementStyle();
        public ElementStyle FooterStyle { get; } = new ElementStyle();

        public Image HeaderImage
        {
            get { return m_image.Image; }
            set { m_image.Image = value; }
        }

        public Size HeaderImageSize
        {
            get { return m_image.Size; }
            set { m_image.Width = value.Width + 12; }
        }

        public bool HelpButtonVisible
        {
            get { return m_help.Visible; }
            set { m_help.Visible = value; }
        }

        public int FinishButtonTabIndex
        {
            get { return m_finish.TabIndex; }
            set { m_finish.TabIndex = value; }
        }

        /// <summary>The control's licence key; the stand-in needs none.</summary>
        public string LicenseKey { get; set; } = "";

        public WizardPage SelectedPage
        {
            get { return m_selectedPage; }
            set { ShowPage(value, eWizardPageChangeSource.Code); }
        }

        internal void PageAdded(WizardPage page)
        {
            page.Owner = this;
            page.Visible = false;
            m_body.Controls.Add(page);
            if (m_selectedPage == null)
                ShowPage(page, eWizardPageChangeSource.Code);
        }

        private void ShowPage(WizardPage page, eWizardPageChangeSource source)
        {
            if (page == null || page == m_selectedPage)
                return;
            WizardPage old = m_selectedPage;
            m_selectedPage = page;
            if (old != null)
                old.Visible = false;
            page.Visible = true;
            LayoutPage();
            UpdateButtons();
            var args = new WizardPageChangeEventArgs(page, old, source);
            WizardPageChanged?.Invoke(this, args);
            page.RaiseAfterPageDisplayed(args);
        }

        private static bool State(eWizardButtonState state, bool auto)
        {
            return state == eWizardButtonState.True || (state == eWizardButtonState.Auto && auto);
        }

        internal void UpdateButtons()
        {
            if (m_selectedPage == null)
                return;
            int index = WizardPages.IndexOf(m_selectedPage);
            bool last = index == WizardPages.Count - 1;
            m_next.Visible = State(m_selectedPage.NextButtonVisible, true);
            m_next.Enabled = State(m_selectedPage.NextButtonEnabled, !last);
            m_finish.Enabled = State(m_selectedPage.FinishButtonEnabled, last);
            m_back.Enabled = PagesHistory.Count > 0 || index > 0;
        }

        /// <summary>Goes to the next page as the Next button does.</summary>
        public void NavigateNext()
        {
            WizardPage before = m_selectedPage;
            var args = new CancelEventArgs();
            NextButtonClick?.Invoke(this, args);
            if (args.Cancel || m_selectedPage != before)
                return;
            int index = WizardPages.IndexOf(before);
            if (index + 1 < WizardPages.Count)
            {
                PagesHistory.Push(before);
                ShowPage(WizardPages[index + 1], eWizardPageChangeSource.NextButton);
            }
        }

        /// <summary>Goes back as the Back button does.</summary>
        public void PerformBack()
        {
            if (PagesHistory.Count > 0)
                ShowPage(PagesHistory.Pop(), eWizardPageChangeSource.BackButton);
            else if (WizardPages.IndexOf(m_selectedPage) > 0)
                ShowPage(WizardPages[WizardPages.IndexOf(m_selectedPage) - 1], eWizardPageChangeSource.BackButton);
        }

        public void PerformFinish()
        {
            FinishButtonClick?.Invoke(this, new CancelEventArgs());
        }

        public void PerformCancel()
        {
            Form form = FindForm();
            if (form != null)
            {
                form.DialogResult = DialogResult.Cancel;
                form.Close();
            }
        }

        private void LayoutFooter()
        {
            int x = m_footer.ClientSize.Width - 8;
            foreach (Button button in new[] { m_cancel, m_finish, m_next, m_back })
            {
                x -= button.Width + 6;
                button.Location = new Point(x, 6);
            }
            m_help.Location = new Point(8, 6);
        }

        /// <summary>The selected page fills the body, and its title and description show in the header.</summary>
        private void LayoutPage()
        {
            if (m_selectedPage == null)
                return;
            m_selectedPage.Bounds = new Rectangle(7, 6, Math.Max(0, m_body.ClientSize.Width - 14), Math.Max(0, m_body.ClientSize.Height - 12));
            m_title.Text = m_selectedPage.PageTitle;
            m_description.Text = m_selectedPage.PageDescription;
        }

        /// <summary>
        /// Fills the band with BackColor alone and draws any top or bottom border other than None
        /// as a one-pixel line in BorderColor. BackColorGradientAngle, BorderTopColor, the border
        /// widths and the border type's own look are ignored here, whereas DotNetBar draws each
        /// border by its ElementStyle type and width.
        /// </summary>
        private static void PaintBand(PaintEventArgs e, ElementStyle style, Control band)
        {
            using (var brush = new SolidBrush(style.BackColor))
                e.Graphics.FillRectangle(brush, band.ClientRectangle);
            using (var pen = new Pen(style.BorderColor))
            {
                if (style.BorderTop != eStyleBorderType.None)
                    e.Graphics.DrawLine(pen, 0, 0, band.Width, 0);
                if (style.BorderBottom != eStyleBorderType.None)
                    e.Graphics.DrawLine(pen, 0, band.Height - 1, band.Width, band.Height - 1);
            }
        }
    }
}
