using System.Windows.Forms;

namespace FileSureCSharp.Generic_Dialogs
{
    partial class NetworkCrediDlg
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(NetworkCrediDlg));
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.cbLoadGroupMembership = new System.Windows.Forms.CheckBox();
            this.RefreshRate = new Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit();
            this.refreshGroupLabel2 = new System.Windows.Forms.Label();
            this.refreshGroupLabel1 = new System.Windows.Forms.Label();
            this.TestLogin = new Infragistics.Win.Misc.UltraButton();
            this.Password = new System.Windows.Forms.TextBox();
            this.Username = new System.Windows.Forms.TextBox();
            this.DomainName = new System.Windows.Forms.TextBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.GroupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // GroupBox1
            // 
            this.GroupBox1.Controls.Add(this.cbLoadGroupMembership);
            this.GroupBox1.Controls.Add(this.RefreshRate);
            this.GroupBox1.Controls.Add(this.refreshGroupLabel2);
            this.GroupBox1.Controls.Add(this.refreshGroupLabel1);
            this.GroupBox1.Controls.Add(this.TestLogin);
            this.GroupBox1.Controls.Add(this.Password);
            this.GroupBox1.Controls.Add(this.Username);
            this.GroupBox1.Controls.Add(this.DomainName);
            this.GroupBox1.Controls.Add(this.Label1);
            this.GroupBox1.Controls.Add(this.Label2);
            this.GroupBox1.Controls.Add(this.Label3);
            this.GroupBox1.Location = new System.Drawing.Point(2, 5);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(529, 156);
            this.GroupBox1.TabIndex = 0;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Network Login Information (for Network-Related Operations)";
            // 
            // cbLoadGroupMembership
            // 
            this.cbLoadGroupMembership.AutoSize = true;
            this.cbLoadGroupMembership.Location = new System.Drawing.Point(52, 102);
            this.cbLoadGroupMembership.Name = "cbLoadGroupMembership";
            this.cbLoadGroupMembership.Size = new System.Drawing.Size(145, 17);
            this.cbLoadGroupMembership.TabIndex = 4;
            this.cbLoadGroupMembership.Text = "Load Group Membership ";
            this.cbLoadGroupMembership.UseVisualStyleBackColor = true;
            this.cbLoadGroupMembership.CheckedChanged += new System.EventHandler(this.cbLoadGroupMembership_CheckedChanged);
            // 
            // RefreshRate
            // 
            this.RefreshRate.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer;
            this.RefreshRate.InputMask = "nnn";
            this.RefreshRate.Location = new System.Drawing.Point(265, 120);
            this.RefreshRate.MaxValue = 999;
            this.RefreshRate.MinValue = 1;
            this.RefreshRate.Name = "RefreshRate";
            this.RefreshRate.Nullable = false;
            this.RefreshRate.Size = new System.Drawing.Size(29, 20);
            this.RefreshRate.TabIndex = 5;
            this.RefreshRate.Text = "90";
            // 
            // refreshGroupLabel2
            // 
            this.refreshGroupLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.refreshGroupLabel2.Location = new System.Drawing.Point(297, 124);
            this.refreshGroupLabel2.Name = "refreshGroupLabel2";
            this.refreshGroupLabel2.Size = new System.Drawing.Size(64, 13);
            this.refreshGroupLabel2.TabIndex = 9;
            this.refreshGroupLabel2.Text = "minutes.";
            // 
            // refreshGroupLabel1
            // 
            this.refreshGroupLabel1.AutoSize = true;
            this.refreshGroupLabel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.refreshGroupLabel1.Location = new System.Drawing.Point(96, 124);
            this.refreshGroupLabel1.Name = "refreshGroupLabel1";
            this.refreshGroupLabel1.Size = new System.Drawing.Size(165, 13);
            this.refreshGroupLabel1.TabIndex = 7;
            this.refreshGroupLabel1.Text = "Refresh group membership every ";
            // 
            // TestLogin
            // 
            this.TestLogin.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VistaButton;
            this.TestLogin.Location = new System.Drawing.Point(443, 22);
            this.TestLogin.Name = "TestLogin";
            this.TestLogin.Size = new System.Drawing.Size(75, 56);
            this.TestLogin.TabIndex = 3;
            this.TestLogin.Text = "Test Login Credentials";
            this.TestLogin.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.TestLogin.Click += new System.EventHandler(this.TestLogin_Click);
            // 
            // Password
            // 
            this.Password.Location = new System.Drawing.Point(99, 65);
            this.Password.Name = "Password";
            this.Password.PasswordChar = '*';
            this.Password.Size = new System.Drawing.Size(329, 20);
            this.Password.TabIndex = 2;
            this.Password.TextChanged += new System.EventHandler(this.Password_TextChanged);
            // 
            // Username
            // 
            this.Username.Location = new System.Drawing.Point(99, 41);
            this.Username.Name = "Username";
            this.Username.Size = new System.Drawing.Size(329, 20);
            this.Username.TabIndex = 1;
            this.Username.TextChanged += new System.EventHandler(this.Username_TextChanged);
            // 
            // DomainName
            // 
            this.DomainName.Location = new System.Drawing.Point(99, 17);
            this.DomainName.Name = "DomainName";
            this.DomainName.Size = new System.Drawing.Size(329, 20);
            this.DomainName.TabIndex = 0;
            this.DomainName.TextChanged += new System.EventHandler(this.DomainName_TextChanged);
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.Label1.Location = new System.Drawing.Point(16, 20);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(77, 13);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "Domain Name:";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.Label2.Location = new System.Drawing.Point(32, 44);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(63, 13);
            this.Label2.TabIndex = 1;
            this.Label2.Text = "User Name:";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.Label3.Location = new System.Drawing.Point(37, 68);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(56, 13);
            this.Label3.TabIndex = 2;
            this.Label3.Text = "Password:";
            // 
            // bnCancel
            // 
            appearance1.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnCancel.Appearance = appearance1;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VistaButton;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(453, 167);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(78, 27);
            this.bnCancel.TabIndex = 1;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // bnOK
            // 
            appearance2.Image = global::FileSureCSharp.Properties.Resources.OK16x16;
            this.bnOK.Appearance = appearance2;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.VistaButton;
            this.bnOK.Location = new System.Drawing.Point(371, 167);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(78, 27);
            this.bnOK.TabIndex = 2;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            // 
            // NetworkCrediDlg
            // 
            this.AcceptButton = this.bnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(538, 214);
            this.Controls.Add(this.bnCancel);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.GroupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "NetworkCrediDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Network Login Information";
            this.Load += new System.EventHandler(this.NetworkCrediDlg_Load);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        internal System.Windows.Forms.GroupBox GroupBox1;
        internal Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit RefreshRate;
        internal System.Windows.Forms.Label refreshGroupLabel2;
        internal System.Windows.Forms.Label refreshGroupLabel1;
        internal Infragistics.Win.Misc.UltraButton TestLogin;
        internal System.Windows.Forms.TextBox Password;
        internal System.Windows.Forms.TextBox Username;
        internal System.Windows.Forms.TextBox DomainName;
        internal System.Windows.Forms.Label Label1;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label Label3;
        internal Infragistics.Win.Misc.UltraButton bnCancel;
        internal Infragistics.Win.Misc.UltraButton bnOK;
        internal CheckBox cbLoadGroupMembership;
    }
}
