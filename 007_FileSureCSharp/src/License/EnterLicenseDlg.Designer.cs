namespace FileSureCSharp.License
{
    partial class EnterLicenseDlg
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose( bool disposing )
        {
            if ( disposing && ( components != null ) )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EnterLicenseDlg));
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.lblEmail = new System.Windows.Forms.Label();
            this.lblContact = new System.Windows.Forms.Label();
            this.lblCompany = new System.Windows.Forms.Label();
            this.tbLicenseKey = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.bnActivate = new Infragistics.Win.Misc.UltraButton();
            this.bnOffline = new Infragistics.Win.Misc.UltraButton();
            this.bnPurchase = new Infragistics.Win.Misc.UltraButton();
            this.lblNoOfServers = new System.Windows.Forms.Label();
            this.lblServers = new System.Windows.Forms.Label();
            this.lblNoOfWorkstations = new System.Windows.Forms.Label();
            this.lblWorkstations = new System.Windows.Forms.Label();
            this.lblProduct = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.bnClipboard = new Infragistics.Win.Misc.UltraButton();
            this.bnLoadFromFile = new Infragistics.Win.Misc.UltraButton();
            this.ofdLoadFile = new System.Windows.Forms.OpenFileDialog();
            this.bnDeactivate = new Infragistics.Win.Misc.UltraButton();
            this.lblExpirationDate = new System.Windows.Forms.Label();
            this.lblExpire = new System.Windows.Forms.Label();
            this.bnProxy = new Infragistics.Win.Misc.UltraButton();
            this.SuspendLayout();
            // 
            // bnCancel
            // 
            this.bnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnCancel.Appearance = appearance1;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnCancel.Location = new System.Drawing.Point(528, 315);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(75, 23);
            this.bnCancel.TabIndex = 7;
            this.bnCancel.Text = "Close";
            this.bnCancel.UseMnemonic = false;
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnCancel.Click += new System.EventHandler(this.bnCancel_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(75, 14);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(54, 13);
            this.label1.TabIndex = 7;
            this.label1.Text = "Company:";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(82, 34);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(47, 13);
            this.label2.TabIndex = 8;
            this.label2.Text = "Contact:";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(91, 54);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(38, 13);
            this.label3.TabIndex = 9;
            this.label3.Text = "E-mail:";
            // 
            // lblEmail
            // 
            this.lblEmail.AutoSize = true;
            this.lblEmail.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblEmail.Location = new System.Drawing.Point(137, 54);
            this.lblEmail.Name = "lblEmail";
            this.lblEmail.Size = new System.Drawing.Size(45, 13);
            this.lblEmail.TabIndex = 12;
            this.lblEmail.Text = "E-mail:";
            // 
            // lblContact
            // 
            this.lblContact.AutoSize = true;
            this.lblContact.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblContact.Location = new System.Drawing.Point(137, 34);
            this.lblContact.Name = "lblContact";
            this.lblContact.Size = new System.Drawing.Size(55, 13);
            this.lblContact.TabIndex = 11;
            this.lblContact.Text = "Contact:";
            // 
            // lblCompany
            // 
            this.lblCompany.AutoSize = true;
            this.lblCompany.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCompany.Location = new System.Drawing.Point(137, 14);
            this.lblCompany.Name = "lblCompany";
            this.lblCompany.Size = new System.Drawing.Size(62, 13);
            this.lblCompany.TabIndex = 10;
            this.lblCompany.Text = "Company:";
            // 
            // tbLicenseKey
            // 
            this.tbLicenseKey.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tbLicenseKey.Location = new System.Drawing.Point(16, 164);
            this.tbLicenseKey.Multiline = true;
            this.tbLicenseKey.Name = "tbLicenseKey";
            this.tbLicenseKey.Size = new System.Drawing.Size(588, 145);
            this.tbLicenseKey.TabIndex = 13;
            this.tbLicenseKey.TextChanged += new System.EventHandler(this.tbLicenseKey_TextChanged);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(13, 141);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(64, 13);
            this.label4.TabIndex = 14;
            this.label4.Text = "License key";
            // 
            // bnActivate
            // 
            this.bnActivate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.bnActivate.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnActivate.Location = new System.Drawing.Point(16, 315);
            this.bnActivate.Name = "bnActivate";
            this.bnActivate.Size = new System.Drawing.Size(102, 23);
            this.bnActivate.TabIndex = 4;
            this.bnActivate.Text = "Apply";
            this.bnActivate.UseMnemonic = false;
            this.bnActivate.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnActivate.Click += new System.EventHandler(this.bnActivate_Click);
            // 
            // bnOffline
            // 
            this.bnOffline.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.bnOffline.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnOffline.Location = new System.Drawing.Point(124, 315);
            this.bnOffline.Name = "bnOffline";
            this.bnOffline.Size = new System.Drawing.Size(156, 23);
            this.bnOffline.TabIndex = 5;
            this.bnOffline.Text = "Request offline activation";
            this.bnOffline.UseMnemonic = false;
            this.bnOffline.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOffline.Click += new System.EventHandler(this.bnOffline_Click);
            // 
            // bnPurchase
            // 
            this.bnPurchase.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bnPurchase.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnPurchase.Location = new System.Drawing.Point(527, 136);
            this.bnPurchase.Name = "bnPurchase";
            this.bnPurchase.Size = new System.Drawing.Size(75, 23);
            this.bnPurchase.TabIndex = 3;
            this.bnPurchase.Text = "Purchase";
            this.bnPurchase.UseMnemonic = false;
            this.bnPurchase.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnPurchase.Click += new System.EventHandler(this.bmPurchase_Click);
            // 
            // lblNoOfServers
            // 
            this.lblNoOfServers.AutoSize = true;
            this.lblNoOfServers.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNoOfServers.Location = new System.Drawing.Point(137, 94);
            this.lblNoOfServers.Name = "lblNoOfServers";
            this.lblNoOfServers.Size = new System.Drawing.Size(14, 13);
            this.lblNoOfServers.TabIndex = 19;
            this.lblNoOfServers.Text = "1";
            // 
            // lblServers
            // 
            this.lblServers.AutoSize = true;
            this.lblServers.Location = new System.Drawing.Point(33, 94);
            this.lblServers.Name = "lblServers";
            this.lblServers.Size = new System.Drawing.Size(96, 13);
            this.lblServers.TabIndex = 18;
            this.lblServers.Text = "Number of servers:";
            // 
            // lblNoOfWorkstations
            // 
            this.lblNoOfWorkstations.AutoSize = true;
            this.lblNoOfWorkstations.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNoOfWorkstations.Location = new System.Drawing.Point(137, 114);
            this.lblNoOfWorkstations.Name = "lblNoOfWorkstations";
            this.lblNoOfWorkstations.Size = new System.Drawing.Size(14, 13);
            this.lblNoOfWorkstations.TabIndex = 21;
            this.lblNoOfWorkstations.Text = "2";
            // 
            // lblWorkstations
            // 
            this.lblWorkstations.AutoSize = true;
            this.lblWorkstations.Location = new System.Drawing.Point(8, 114);
            this.lblWorkstations.Name = "lblWorkstations";
            this.lblWorkstations.Size = new System.Drawing.Size(121, 13);
            this.lblWorkstations.TabIndex = 20;
            this.lblWorkstations.Text = "Number of workstations:";
            // 
            // lblProduct
            // 
            this.lblProduct.AutoSize = true;
            this.lblProduct.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblProduct.Location = new System.Drawing.Point(137, 74);
            this.lblProduct.Name = "lblProduct";
            this.lblProduct.Size = new System.Drawing.Size(83, 13);
            this.lblProduct.TabIndex = 23;
            this.lblProduct.Text = "ProductName";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(82, 74);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(47, 13);
            this.label7.TabIndex = 22;
            this.label7.Text = "Product:";
            // 
            // bnClipboard
            // 
            this.bnClipboard.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnClipboard.Location = new System.Drawing.Point(84, 136);
            this.bnClipboard.Name = "bnClipboard";
            this.bnClipboard.Size = new System.Drawing.Size(136, 23);
            this.bnClipboard.TabIndex = 0;
            this.bnClipboard.Text = "Paste from clipboard";
            this.bnClipboard.UseMnemonic = false;
            this.bnClipboard.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnClipboard.Click += new System.EventHandler(this.bnClipboard_Click);
            // 
            // bnLoadFromFile
            // 
            this.bnLoadFromFile.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnLoadFromFile.Location = new System.Drawing.Point(226, 136);
            this.bnLoadFromFile.Name = "bnLoadFromFile";
            this.bnLoadFromFile.Size = new System.Drawing.Size(136, 23);
            this.bnLoadFromFile.TabIndex = 1;
            this.bnLoadFromFile.Text = "Load from file";
            this.bnLoadFromFile.UseMnemonic = false;
            this.bnLoadFromFile.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnLoadFromFile.Click += new System.EventHandler(this.bnLoadFromFile_Click);
            // 
            // ofdLoadFile
            // 
            this.ofdLoadFile.FileName = "license.lic";
            this.ofdLoadFile.Filter = "DorleMex license files|*.lic";
            this.ofdLoadFile.RestoreDirectory = true;
            this.ofdLoadFile.Title = "Load license file";
            // 
            // bnDeactivate
            // 
            this.bnDeactivate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.bnDeactivate.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnDeactivate.Location = new System.Drawing.Point(357, 315);
            this.bnDeactivate.Name = "bnDeactivate";
            this.bnDeactivate.Size = new System.Drawing.Size(82, 23);
            this.bnDeactivate.TabIndex = 6;
            this.bnDeactivate.Text = "Deactivate";
            this.bnDeactivate.UseMnemonic = false;
            this.bnDeactivate.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnDeactivate.Click += new System.EventHandler(this.bnDeactivate_Click);
            // 
            // lblExpirationDate
            // 
            this.lblExpirationDate.AutoSize = true;
            this.lblExpirationDate.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblExpirationDate.Location = new System.Drawing.Point(346, 94);
            this.lblExpirationDate.Name = "lblExpirationDate";
            this.lblExpirationDate.Size = new System.Drawing.Size(14, 13);
            this.lblExpirationDate.TabIndex = 28;
            this.lblExpirationDate.Text = "2";
            // 
            // lblExpire
            // 
            this.lblExpire.AutoSize = true;
            this.lblExpire.Location = new System.Drawing.Point(224, 94);
            this.lblExpire.Name = "lblExpire";
            this.lblExpire.Size = new System.Drawing.Size(119, 13);
            this.lblExpire.TabIndex = 27;
            this.lblExpire.Text = "License expiration date:";
            // 
            // bnProxy
            // 
            this.bnProxy.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
            this.bnProxy.Location = new System.Drawing.Point(368, 136);
            this.bnProxy.Name = "bnProxy";
            this.bnProxy.Size = new System.Drawing.Size(136, 23);
            this.bnProxy.TabIndex = 2;
            this.bnProxy.Text = "Configure web proxy";
            this.bnProxy.UseMnemonic = false;
            this.bnProxy.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnProxy.Click += new System.EventHandler(this.bnProxy_Click);
            // 
            // EnterLicenseDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(614, 345);
            this.Controls.Add(this.bnProxy);
            this.Controls.Add(this.lblExpirationDate);
            this.Controls.Add(this.lblExpire);
            this.Controls.Add(this.bnDeactivate);
            this.Controls.Add(this.bnLoadFromFile);
            this.Controls.Add(this.bnClipboard);
            this.Controls.Add(this.lblProduct);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.lblNoOfWorkstations);
            this.Controls.Add(this.lblWorkstations);
            this.Controls.Add(this.lblNoOfServers);
            this.Controls.Add(this.lblServers);
            this.Controls.Add(this.bnPurchase);
            this.Controls.Add(this.bnOffline);
            this.Controls.Add(this.bnActivate);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.tbLicenseKey);
            this.Controls.Add(this.lblEmail);
            this.Controls.Add(this.lblContact);
            this.Controls.Add(this.lblCompany);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.bnCancel);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(620, 373);
            this.Name = "EnterLicenseDlg";
            this.ShowInTaskbar = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "FileSure license information";
            this.Load += new System.EventHandler(this.EnterLicenseDlg_Load);
            this.VisibleChanged += new System.EventHandler(this.EnterLicenseDlg_VisibleChanged);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal Infragistics.Win.Misc.UltraButton bnCancel;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label lblEmail;
        private System.Windows.Forms.Label lblContact;
        private System.Windows.Forms.Label lblCompany;
        private System.Windows.Forms.TextBox tbLicenseKey;
        private System.Windows.Forms.Label label4;
        internal Infragistics.Win.Misc.UltraButton bnActivate;
        internal Infragistics.Win.Misc.UltraButton bnOffline;
        internal Infragistics.Win.Misc.UltraButton bnPurchase;
        private System.Windows.Forms.Label lblNoOfServers;
        private System.Windows.Forms.Label lblServers;
        private System.Windows.Forms.Label lblNoOfWorkstations;
        private System.Windows.Forms.Label lblWorkstations;
        private System.Windows.Forms.Label lblProduct;
        private System.Windows.Forms.Label label7;
        internal Infragistics.Win.Misc.UltraButton bnClipboard;
        internal Infragistics.Win.Misc.UltraButton bnLoadFromFile;
        private System.Windows.Forms.OpenFileDialog ofdLoadFile;
        internal Infragistics.Win.Misc.UltraButton bnDeactivate;
        private System.Windows.Forms.Label lblExpirationDate;
        private System.Windows.Forms.Label lblExpire;
        internal Infragistics.Win.Misc.UltraButton bnProxy;
    }
}
