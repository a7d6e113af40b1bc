using System;
using System.Windows.Forms;

namespace FileSureCSharp
{
    partial class FileWallExceptionsDlg
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FileWallExceptionsDlg));
            this.clbItems = new System.Windows.Forms.CheckedListBox();
            this.bnAdd = new Infragistics.Win.Misc.UltraButton();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // clbItems
            // 
            this.clbItems.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.clbItems.CheckOnClick = true;
            this.clbItems.FormattingEnabled = true;
            this.clbItems.Location = new System.Drawing.Point(0, 0);
            this.clbItems.Name = "clbItems";
            this.clbItems.Size = new System.Drawing.Size(286, 379);
            this.clbItems.TabIndex = 0;
            // 
            // bnAdd
            // 
            this.bnAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = global::FileSureCSharp.Properties.Resources.Add16x16;
            this.bnAdd.Appearance = appearance1;
            this.bnAdd.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.bnAdd.Location = new System.Drawing.Point(294, 8);
            this.bnAdd.Name = "bnAdd";
            this.bnAdd.Size = new System.Drawing.Size(78, 27);
            this.bnAdd.TabIndex = 16;
            this.bnAdd.Text = "Add";
            this.bnAdd.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnAdd.Click += new System.EventHandler(this.bnAdd_Click);
            // 
            // bnCancel
            // 
            this.bnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnCancel.Appearance = appearance2;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(294, 351);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 18;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnOK
            // 
            this.bnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.Image = global::FileSureCSharp.Properties.Resources.OK16x16;
            this.bnOK.Appearance = appearance3;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(294, 322);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(78, 27);
            this.bnOK.TabIndex = 17;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            // 
            // FileWallExceptionsDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(379, 383);
            this.Controls.Add(this.bnCancel);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.bnAdd);
            this.Controls.Add(this.clbItems);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(395, 419);
            this.Name = "FileWallExceptionsDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "FileWall Exceptions";
            this.Load += new System.EventHandler(this.CheckListDlg_Load);
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.CheckedListBox clbItems;
        internal Infragistics.Win.Misc.UltraButton bnAdd;
        internal Infragistics.Win.Misc.UltraButton bnCancel;
        internal Infragistics.Win.Misc.UltraButton bnOK;
    }
}
