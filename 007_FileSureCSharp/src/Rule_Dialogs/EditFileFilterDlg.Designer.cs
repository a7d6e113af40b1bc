using System;
using System.Windows.Forms;

namespace FileSureCSharp.Rule_Dialogs
{
    partial class EditFileFilterDlg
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
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EditFileFilterDlg));
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.uttmTip = new Infragistics.Win.UltraWinToolTip.UltraToolTipManager(this.components);
            this.upbInfo = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            this.cbExclude = new System.Windows.Forms.RadioButton();
            this.cbInclude = new System.Windows.Forms.RadioButton();
            this.EditCombo = new System.Windows.Forms.ComboBox();
            this.EditTitle = new System.Windows.Forms.Label();
            this.bnBrowseForFolder = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // bnCancel
            // 
            appearance4.Image = global::FileSureCSharp.Properties.Resources.Cancel;
            this.bnCancel.Appearance = appearance4;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(420, 66);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 18;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnOK
            // 
            appearance1.Image = global::FileSureCSharp.Properties.Resources.OK16x16;
            this.bnOK.Appearance = appearance1;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(338, 66);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(78, 27);
            this.bnOK.TabIndex = 17;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // uttmTip
            // 
            this.uttmTip.ContainingControl = this;
            // 
            // upbInfo
            // 
            this.upbInfo.BorderShadowColor = System.Drawing.Color.Empty;
            this.upbInfo.Image = resources.GetObject("upbInfo.Image");
            this.upbInfo.Location = new System.Drawing.Point(482, 9);
            this.upbInfo.Name = "upbInfo";
            this.upbInfo.Size = new System.Drawing.Size(16, 16);
            this.upbInfo.TabIndex = 16;
            this.upbInfo.Click += new System.EventHandler(this.upbInfo_Click);
            this.upbInfo.MouseHover += new System.EventHandler(this.upbInfo_MouseHover);
            // 
            // cbExclude
            // 
            this.cbExclude.AutoSize = true;
            this.cbExclude.Location = new System.Drawing.Point(28, 76);
            this.cbExclude.Name = "cbExclude";
            this.cbExclude.Size = new System.Drawing.Size(163, 17);
            this.cbExclude.TabIndex = 15;
            this.cbExclude.Text = "Exclude matching files in filter";
            // 
            // cbInclude
            // 
            this.cbInclude.AutoSize = true;
            this.cbInclude.Location = new System.Drawing.Point(28, 57);
            this.cbInclude.Name = "cbInclude";
            this.cbInclude.Size = new System.Drawing.Size(160, 17);
            this.cbInclude.TabIndex = 14;
            this.cbInclude.Text = "Include matching files in filter";
            // 
            // EditCombo
            // 
            this.EditCombo.Location = new System.Drawing.Point(12, 33);
            this.EditCombo.Name = "EditCombo";
            this.EditCombo.Size = new System.Drawing.Size(387, 21);
            this.EditCombo.TabIndex = 13;
            this.EditCombo.Text = "TextBox1";
            this.EditCombo.SelectedIndexChanged += new System.EventHandler(this.EditCombo_SelectedIndexChanged);
            // 
            // EditTitle
            // 
            this.EditTitle.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.EditTitle.Location = new System.Drawing.Point(12, 9);
            this.EditTitle.Name = "EditTitle";
            this.EditTitle.Size = new System.Drawing.Size(403, 21);
            this.EditTitle.TabIndex = 12;
            this.EditTitle.Text = "Please enter file or folder name filter:";
            // 
            // bnBrowseForFolder
            // 
            appearance9.Image = global::FileSureCSharp.Properties.Resources.Browse16x16;
            this.bnBrowseForFolder.Appearance = appearance9;
            this.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
            this.bnBrowseForFolder.Location = new System.Drawing.Point(405, 33);
            this.bnBrowseForFolder.Name = "bnBrowseForFolder";
            this.bnBrowseForFolder.Size = new System.Drawing.Size(93, 23);
            this.bnBrowseForFolder.TabIndex = 19;
            this.bnBrowseForFolder.Text = "Browse";
            this.bnBrowseForFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnBrowseForFolder.Click += new System.EventHandler(this.bnBrowseForFolder_Click);
            // 
            // EditFileFilterDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(505, 102);
            this.Controls.Add(this.bnBrowseForFolder);
            this.Controls.Add(this.bnCancel);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.upbInfo);
            this.Controls.Add(this.cbExclude);
            this.Controls.Add(this.cbInclude);
            this.Controls.Add(this.EditCombo);
            this.Controls.Add(this.EditTitle);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "EditFileFilterDlg";
            this.Text = "Edit File Filter - DO NOT USE!!! NOT FINISHED";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal Infragistics.Win.Misc.UltraButton bnCancel;
        internal Infragistics.Win.Misc.UltraButton bnOK;
        internal Infragistics.Win.UltraWinToolTip.UltraToolTipManager uttmTip;
        internal Infragistics.Win.UltraWinEditors.UltraPictureBox upbInfo;
        internal RadioButton cbExclude;
        internal RadioButton cbInclude;
        internal ComboBox EditCombo;
        internal Label EditTitle;
        internal Infragistics.Win.Misc.UltraButton bnBrowseForFolder;
    }
}
