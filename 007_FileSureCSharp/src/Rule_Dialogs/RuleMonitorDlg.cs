/*
 * Shows a live feed of messages for one named rule. Load opens a memory-mapped IPC channel whose
 * OnMessage handler queues text in a locked list. The UI timer drains that list on each tick,
 * stamps each entry with the current time and appends it to the list box, which is pruned to about
 * 3000 lines. Keyboard shortcuts copy or clear the feed, and closing the form stops the timer and
 * detaches from the channel.
 */
using Infragistics.Win.Misc;
using System;
using System.Windows.Forms;

namespace FileSureCSharp.Rule_Dialogs
{
    public class RuleMonitorDlg : Form
    {
        string m_ruleName;
        Utility.MemoryMappedIPC m_mmIPC;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel panel1;
        internal UltraButton bnCancel;
        private System.Windows.Forms.ListBox lbEvents;
        private System.Windows.Forms.Timer tmUpdateEvents;
        private System.Windows.Forms.Label lbRuleName;

        /// <summary>
        /// Shared between the IPC callback and the timer tick; every access to it goes through a
        /// lock on this list.
        /// </summary>
        System.Collections.Generic.List<string> m_newMessages = new System.Collections.Generic.List<string>();

        public RuleMonitorDlg(string ruleName)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                m_ruleName = ruleName;
                InitializeComponent();
            }
        }
        private void RuleMonitorDlg_Load(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                this.lbRuleName.Text = "Monitoring: " + m_ruleName;

                // Created in Load rather than in the constructor, so FormClosing has to null-check
                // it in case the form closes before loading.
                m_mmIPC = new Utility.MemoryMappedIPC("FileSureRuleMonitor", 1000, false, true);
                m_mmIPC.OnMessage += OnMessage;
            }
        }

        void OnMessage(string text)
        {
            // Add to list which will be used to update the ListBox later
            // to avoid marshalling across threads.

            lock (m_newMessages)
            {
                m_newMessages.Add(text);
            }
        }

        private void bnCancel_Click(object sender, EventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                // Close raises FormClosing, which also unsubscribes from the channel and stops it.
                m_mmIPC.Stop();
                Close();
            }
        }

        private void tmUpdateEvents_Tick(object sender, EventArgs e)
        {
            System.Collections.Generic.List<string> localNewMessages = new System.Collections.Generic.List<string>();

            // Make copy from m_newMessages into local list. 
            lock (m_newMessages)
            {
                // Moving the whole batch out under the lock keeps the lock short; the list box is
                // only touched after the lock is released.
                localNewMessages.AddRange(m_newMessages);
                m_newMessages.Clear();
            }

            // No updates to do then return
            if (localNewMessages.Count == 0)
            {
                return;
            }

            // Is last item selected?
            bool isLastItemSelected = false;
            if (lbEvents.Items.Count > 0)
            {
                // Read before pruning; pruning removes from the front, so the last item stays
                // last.
                isLastItemSelected = lbEvents.GetSelected(lbEvents.Items.Count - 1);
            }

            // Do some pruning in memory
            while (this.lbEvents.Items.Count > 3000)
            {
                // Pruning runs before the batch is added, so the count can pass 3000. With 3005
                // items and 10 new messages, 5 are removed and then 10 are added, giving 3010.
                this.lbEvents.Items.RemoveAt(0);
            }

            int resultIdx = 0;
            foreach (string text in localNewMessages)
            {
                string[] arr = text.Split('|');
                // A message shaped "a|b|c" shows as the time, "b", a tab and "c", dropping the
                // first field; any other shape is shown whole.
                if (arr.Length == 3)
                {
                    resultIdx = this.lbEvents.Items.Add(string.Format("{0} {1}\t{2}", DateTime.Now.ToLongTimeString(), arr[1], arr[2]));
                }
                else
                {
                    resultIdx = this.lbEvents.Items.Add(string.Format("{0} {1}", DateTime.Now.ToLongTimeString(),text));
                }
            }
            // With no selection, the view scrolls to the last added line. If the user had the last
            // line selected, the new last line is selected too, so the view keeps following the
            // feed.
            if ( this.lbEvents.SelectedItem == null)
            {
                this.lbEvents.TopIndex = resultIdx;
            }
            if (isLastItemSelected ) 
            {
                this.lbEvents.SetSelected(this.lbEvents.Items.Count - 1, true);
                this.lbEvents.TopIndex = resultIdx;
            }

        }

        private void lbEvents_KeyDown(object sender, KeyEventArgs e)
        {
            // Selected lines are joined with newlines, with no trailing newline.
            if ( e.Control == true && e.KeyCode == Keys.C  )
            {
                if (  this.lbEvents.SelectedItems != null &&  this.lbEvents.SelectedItems.Count > 0 )
                {
                    string txt = "";
                    foreach ( string line in this.lbEvents.SelectedItems)
                    {
                        if (string.IsNullOrEmpty(txt))
                        {
                            txt = line;
                        }
                        else
                        {
                            txt = txt + Environment.NewLine + line;
                        }
                    }
                    Clipboard.SetText(txt);
                }
            }
            else if ( e.Control == true && e.KeyCode == Keys.A   )
            {
                // Selecting many items works because SelectionMode is MultiExtended.
                for (int i = 0; i < this.lbEvents.Items.Count; i++)
                {
                    this.lbEvents.SetSelected(i, true);
                }
            }
            else if (e.Control == true && e.KeyCode == Keys.X)
            {
                string txt = "";
                foreach (string line in this.lbEvents.Items)
                {
                    if (string.IsNullOrEmpty(txt))
                    {
                        txt = line;
                    }
                    else
                    {
                        txt = txt + Environment.NewLine + line;
                    }
                }
                // Clipboard.SetText throws on an empty string, so an empty list skips the copy but
                // is still cleared.
                if (!string.IsNullOrEmpty(txt))
                {
                    Clipboard.SetText(txt);
                }
                this.lbEvents.Items.Clear();
            }
        }

        private void RuleMonitorDlg_FormClosing(object sender, FormClosingEventArgs e)
        {
            using (Utility.RALRAREXLog.Log.InfoCall())
            {
                this.tmUpdateEvents.Stop();
                // Null if Load never ran.
                if (m_mmIPC != null)
                {
                    m_mmIPC.OnMessage -= OnMessage;
                    m_mmIPC.Stop();
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                // components owns the update timer.
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The timer is enabled here, so it can tick before Load runs and then
        /// just finds an empty queue.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(RuleMonitorDlg));
            this.panel1 = new System.Windows.Forms.Panel();
            this.lbRuleName = new System.Windows.Forms.Label();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.lbEvents = new System.Windows.Forms.ListBox();
            this.tmUpdateEvents = new System.Windows.Forms.Timer(this.components);
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.lbRuleName);
            this.panel1.Controls.Add(this.bnCancel);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(648, 34);
            this.panel1.TabIndex = 0;
            // 
            // lbRuleName
            // 
            this.lbRuleName.AutoSize = true;
            this.lbRuleName.Location = new System.Drawing.Point(3, 10);
            this.lbRuleName.Name = "lbRuleName";
            this.lbRuleName.Size = new System.Drawing.Size(35, 13);
            this.lbRuleName.TabIndex = 20;
            this.lbRuleName.Text = "label1";
            // 
            // bnCancel
            // 
            this.bnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = global::FileSureCSharp.Properties.Resources.Cancel;
            this.bnCancel.Appearance = appearance1;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(565, 4);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 19;
            this.bnCancel.Text = "Close";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnCancel.Click += new System.EventHandler(this.bnCancel_Click);
            // 
            // lbEvents
            // 
            this.lbEvents.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lbEvents.FormattingEnabled = true;
            this.lbEvents.IntegralHeight = false;
            this.lbEvents.Location = new System.Drawing.Point(0, 34);
            this.lbEvents.Name = "lbEvents";
            this.lbEvents.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
            this.lbEvents.Size = new System.Drawing.Size(648, 334);
            this.lbEvents.TabIndex = 1;
            this.lbEvents.KeyDown += new System.Windows.Forms.KeyEventHandler(this.lbEvents_KeyDown);
            // 
            // tmUpdateEvents
            // 
            this.tmUpdateEvents.Enabled = true;
            this.tmUpdateEvents.Tick += new System.EventHandler(this.tmUpdateEvents_Tick);
            // 
            // RuleMonitorDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(648, 368);
            this.Controls.Add(this.lbEvents);
            this.Controls.Add(this.panel1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(664, 404);
            this.Name = "RuleMonitorDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Troubleshooting rule";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.RuleMonitorDlg_FormClosing);
            this.Load += new System.EventHandler(this.RuleMonitorDlg_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
