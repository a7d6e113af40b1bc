namespace FileSureCSharp.Summary_Dialogs
{
    partial class DefineEditSummary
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DefineEditSummary));
            Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            this.uteSQL = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.cmsInsertVariable = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.uteName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.uneDays = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.bnOK = new Infragistics.Win.Misc.UltraButton();
            this.bnCancel = new Infragistics.Win.Misc.UltraButton();
            this.ucbEnabled = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.ugSampleData = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.bnTestSQL = new Infragistics.Win.Misc.UltraButton();
            this.ultraLabel4 = new Infragistics.Win.Misc.UltraLabel();
            this.ultraLabel5 = new Infragistics.Win.Misc.UltraLabel();
            this.uneHours = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.ultraLabel6 = new Infragistics.Win.Misc.UltraLabel();
            this.uneMins = new Infragistics.Win.UltraWinEditors.UltraNumericEditor();
            this.linkLabel1 = new System.Windows.Forms.LinkLabel();
            this.bnVisitForum = new Infragistics.Win.Misc.UltraButton();
            this.uttmTips = new Infragistics.Win.UltraWinToolTip.UltraToolTipManager(this.components);
            this.cbDesktopAlert = new Infragistics.Win.UltraWinEditors.UltraCheckEditor();
            this.lbWarning = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.uteSQL)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uneDays)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbEnabled)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugSampleData)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uneHours)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.uneMins)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDesktopAlert)).BeginInit();
            this.SuspendLayout();
            // 
            // uteSQL
            // 
            this.uteSQL.AcceptsReturn = true;
            this.uteSQL.AcceptsTab = true;
            this.uteSQL.AlwaysInEditMode = true;
            this.uteSQL.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.uteSQL.ContextMenuStrip = this.cmsInsertVariable;
            this.uteSQL.Location = new System.Drawing.Point(56, 63);
            this.uteSQL.Multiline = true;
            this.uteSQL.Name = "uteSQL";
            this.uteSQL.Size = new System.Drawing.Size(523, 140);
            this.uteSQL.TabIndex = 5;
            this.uteSQL.ValueChanged += new System.EventHandler(this.uteSQL_ValueChanged);
            // 
            // cmsInsertVariable
            // 
            this.cmsInsertVariable.Name = "cmsInsertVariable";
            this.cmsInsertVariable.Size = new System.Drawing.Size(61, 4);
            this.cmsInsertVariable.Opening += new System.ComponentModel.CancelEventHandler(this.cmsInsertVariable_Opening);
            this.cmsInsertVariable.ItemClicked += new System.Windows.Forms.ToolStripItemClickedEventHandler(this.cmsInsertVariable_ItemClicked);
            // 
            // uteName
            // 
            this.uteName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.uteName.Location = new System.Drawing.Point(56, 12);
            this.uteName.Name = "uteName";
            this.uteName.Size = new System.Drawing.Size(446, 21);
            this.uteName.TabIndex = 0;
            // 
            // ultraLabel1
            // 
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Location = new System.Drawing.Point(12, 16);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(38, 14);
            this.ultraLabel1.TabIndex = 2;
            this.ultraLabel1.Text = "Name:";
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.Location = new System.Drawing.Point(12, 137);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(38, 33);
            this.ultraLabel2.TabIndex = 3;
            this.ultraLabel2.Text = "SQL Query:";
            // 
            // uneDays
            // 
            this.uneDays.Location = new System.Drawing.Point(117, 38);
            this.uneDays.MaskInput = "nnn";
            this.uneDays.MaxValue = 99;
            this.uneDays.MinValue = 0;
            this.uneDays.Name = "uneDays";
            this.uneDays.PromptChar = ' ';
            this.uneDays.Size = new System.Drawing.Size(58, 21);
            this.uneDays.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.uneDays.TabIndex = 2;
            this.uneDays.ValueChanged += new System.EventHandler(this.uneDays_ValueChanged);
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.AutoSize = true;
            this.ultraLabel3.Location = new System.Drawing.Point(12, 41);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(103, 14);
            this.ultraLabel3.TabIndex = 5;
            this.ultraLabel3.Text = "Oldest Record Age:";
            // 
            // bnOK
            // 
            this.bnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance1.Image = global::FileSureCSharp.Properties.Resources.OK16x16;
            this.bnOK.Appearance = appearance1;
            this.bnOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.bnOK.Location = new System.Drawing.Point(423, 386);
            this.bnOK.Name = "bnOK";
            this.bnOK.Size = new System.Drawing.Size(75, 27);
            this.bnOK.TabIndex = 11;
            this.bnOK.Text = "OK";
            this.bnOK.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnOK.Click += new System.EventHandler(this.bnOK_Click);
            // 
            // bnCancel
            // 
            this.bnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            appearance2.Image = global::FileSureCSharp.Properties.Resources.Close16x16;
            this.bnCancel.Appearance = appearance2;
            this.bnCancel.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.bnCancel.Location = new System.Drawing.Point(500, 386);
            this.bnCancel.Name = "bnCancel";
            this.bnCancel.Size = new System.Drawing.Size(75, 27);
            this.bnCancel.TabIndex = 10;
            this.bnCancel.Text = "Cancel";
            this.bnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            // 
            // ucbEnabled
            // 
            this.ucbEnabled.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.ucbEnabled.Checked = true;
            this.ucbEnabled.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ucbEnabled.Location = new System.Drawing.Point(508, 15);
            this.ucbEnabled.Name = "ucbEnabled";
            this.ucbEnabled.Size = new System.Drawing.Size(75, 17);
            this.ucbEnabled.TabIndex = 1;
            this.ucbEnabled.Text = "Enabled";
            // 
            // ugSampleData
            // 
            this.ugSampleData.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            appearance3.BackColor = System.Drawing.Color.White;
            appearance3.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
            appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugSampleData.DisplayLayout.AddNewBox.Appearance = appearance3;
            this.ugSampleData.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance21.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance21.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance21.ImageBackground")));
            appearance21.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            appearance21.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance21.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSampleData.DisplayLayout.AddNewBox.ButtonAppearance = appearance21;
            this.ugSampleData.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            this.ugSampleData.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance15.BackColor = System.Drawing.Color.White;
            this.ugSampleData.DisplayLayout.Appearance = appearance15;
            this.ugSampleData.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns;
            appearance16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance16.FontData.Name = "Trebuchet MS";
            appearance16.FontData.SizeInPoints = 9F;
            appearance16.ForeColor = System.Drawing.Color.White;
            appearance16.TextHAlignAsString = "Right";
            this.ugSampleData.DisplayLayout.CaptionAppearance = appearance16;
            this.ugSampleData.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugSampleData.DisplayLayout.FixedHeaderOffImage")));
            this.ugSampleData.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugSampleData.DisplayLayout.FixedHeaderOnImage")));
            this.ugSampleData.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugSampleData.DisplayLayout.FixedRowOffImage")));
            this.ugSampleData.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugSampleData.DisplayLayout.FixedRowOnImage")));
            appearance22.FontData.BoldAsString = "True";
            appearance22.FontData.Name = "Trebuchet MS";
            appearance22.FontData.SizeInPoints = 10F;
            appearance22.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
            appearance22.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance22.ImageBackground")));
            appearance22.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSampleData.DisplayLayout.GroupByBox.Appearance = appearance22;
            this.ugSampleData.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSampleData.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ugSampleData.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ugSampleData.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ugSampleData.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSampleData.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSampleData.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.ugSampleData.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
            appearance12.BackColor = System.Drawing.Color.Transparent;
            this.ugSampleData.DisplayLayout.Override.CardAreaAppearance = appearance12;
            appearance17.BorderColor = System.Drawing.Color.Transparent;
            appearance17.FontData.Name = "Verdana";
            this.ugSampleData.DisplayLayout.Override.CellAppearance = appearance17;
            appearance10.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance10.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance9.ImageBackground")));
            appearance10.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance10.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSampleData.DisplayLayout.Override.CellButtonAppearance = appearance10;
            this.ugSampleData.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.ugSampleData.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            appearance11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
            this.ugSampleData.DisplayLayout.Override.FilterCellAppearance = appearance11;
            appearance14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance14.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance11.ImageBackground")));
            appearance14.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.ugSampleData.DisplayLayout.Override.FilterClearButtonAppearance = appearance14;
            appearance13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
            appearance13.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
            this.ugSampleData.DisplayLayout.Override.FilterRowPromptAppearance = appearance13;
            appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance8.FontData.BoldAsString = "True";
            appearance8.FontData.Name = "Trebuchet MS";
            appearance8.FontData.SizeInPoints = 10F;
            appearance8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            appearance8.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance13.ImageBackground")));
            appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered;
            appearance8.TextHAlignAsString = "Left";
            appearance8.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque;
            this.ugSampleData.DisplayLayout.Override.HeaderAppearance = appearance8;
            this.ugSampleData.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugSampleData.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance9.BorderColor = System.Drawing.Color.Transparent;
            this.ugSampleData.DisplayLayout.Override.RowAppearance = appearance9;
            appearance6.BackColor = System.Drawing.Color.White;
            this.ugSampleData.DisplayLayout.Override.RowSelectorAppearance = appearance6;
            appearance7.BorderColor = System.Drawing.Color.Transparent;
            appearance7.ForeColor = System.Drawing.Color.Black;
            this.ugSampleData.DisplayLayout.Override.SelectedCellAppearance = appearance7;
            appearance4.BorderColor = System.Drawing.Color.Transparent;
            appearance4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
            appearance4.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance17.ImageBackground")));
            appearance4.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance4.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugSampleData.DisplayLayout.Override.SelectedRowAppearance = appearance4;
            this.ugSampleData.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugSampleData.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugSampleData.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance18.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance18.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.Appearance = appearance18;
            appearance19.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance24.ImageBackground")));
            appearance19.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook1.AppearanceHorizontal = appearance19;
            appearance23.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance25.ImageBackground")));
            appearance23.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance23.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.AppearanceVertical = appearance23;
            appearance24.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance26.ImageBackground")));
            appearance24.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook1.TrackAppearanceHorizontal = appearance24;
            appearance25.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance27.ImageBackground")));
            appearance25.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance25.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.TrackAppearanceVertical = appearance25;
            this.ugSampleData.DisplayLayout.ScrollBarLook = scrollBarLook1;
            this.ugSampleData.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugSampleData.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugSampleData.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
            this.ugSampleData.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ugSampleData.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugSampleData.Location = new System.Drawing.Point(56, 232);
            this.ugSampleData.Name = "ugSampleData";
            this.ugSampleData.Size = new System.Drawing.Size(523, 127);
            this.ugSampleData.TabIndex = 45;
            this.ugSampleData.Text = "Sample Summary Data";
            this.ugSampleData.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ugSampleData.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.ugSampleData_InitializeLayout);
            // 
            // bnTestSQL
            // 
            this.bnTestSQL.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.bnTestSQL.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista;
            this.bnTestSQL.Location = new System.Drawing.Point(56, 206);
            this.bnTestSQL.Name = "bnTestSQL";
            this.bnTestSQL.Size = new System.Drawing.Size(152, 23);
            this.bnTestSQL.TabIndex = 6;
            this.bnTestSQL.Text = "Test Summary Query";
            this.bnTestSQL.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnTestSQL.Click += new System.EventHandler(this.bnTestSQL_Click);
            // 
            // ultraLabel4
            // 
            this.ultraLabel4.AutoSize = true;
            this.ultraLabel4.Location = new System.Drawing.Point(181, 41);
            this.ultraLabel4.Name = "ultraLabel4";
            this.ultraLabel4.Size = new System.Drawing.Size(28, 14);
            this.ultraLabel4.TabIndex = 47;
            this.ultraLabel4.Text = "days";
            // 
            // ultraLabel5
            // 
            this.ultraLabel5.AutoSize = true;
            this.ultraLabel5.Location = new System.Drawing.Point(279, 41);
            this.ultraLabel5.Name = "ultraLabel5";
            this.ultraLabel5.Size = new System.Drawing.Size(33, 14);
            this.ultraLabel5.TabIndex = 49;
            this.ultraLabel5.Text = "hours";
            // 
            // uneHours
            // 
            this.uneHours.Location = new System.Drawing.Point(215, 38);
            this.uneHours.MaskInput = "nnn";
            this.uneHours.MaxValue = 999;
            this.uneHours.MinValue = 0;
            this.uneHours.Name = "uneHours";
            this.uneHours.PromptChar = ' ';
            this.uneHours.Size = new System.Drawing.Size(58, 21);
            this.uneHours.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.uneHours.TabIndex = 3;
            this.uneHours.ValueChanged += new System.EventHandler(this.uneHours_ValueChanged);
            // 
            // ultraLabel6
            // 
            this.ultraLabel6.AutoSize = true;
            this.ultraLabel6.Location = new System.Drawing.Point(377, 41);
            this.ultraLabel6.Name = "ultraLabel6";
            this.ultraLabel6.Size = new System.Drawing.Size(44, 14);
            this.ultraLabel6.TabIndex = 51;
            this.ultraLabel6.Text = "minutes";
            // 
            // uneMins
            // 
            this.uneMins.Location = new System.Drawing.Point(313, 38);
            this.uneMins.MaskInput = "nnnn";
            this.uneMins.MaxValue = 9999;
            this.uneMins.MinValue = 0;
            this.uneMins.Name = "uneMins";
            this.uneMins.PromptChar = ' ';
            this.uneMins.Size = new System.Drawing.Size(58, 21);
            this.uneMins.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always;
            this.uneMins.TabIndex = 4;
            this.uneMins.ValueChanged += new System.EventHandler(this.uneMins_ValueChanged);
            // 
            // linkLabel1
            // 
            this.linkLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.linkLabel1.AutoSize = true;
            this.linkLabel1.Location = new System.Drawing.Point(53, 392);
            this.linkLabel1.Name = "linkLabel1";
            this.linkLabel1.Size = new System.Drawing.Size(261, 13);
            this.linkLabel1.TabIndex = 9;
            this.linkLabel1.TabStop = true;
            this.linkLabel1.Text = "Visit the Summary Section of the DorleMex User Forum.";
            this.linkLabel1.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel1_LinkClicked);
            // 
            // bnVisitForum
            // 
            appearance26.Image = global::FileSureCSharp.Properties.Resources.Globe_Help_24x24;
            appearance26.ImageHAlign = Infragistics.Win.HAlign.Center;
            appearance26.ImageVAlign = Infragistics.Win.VAlign.Middle;
            this.bnVisitForum.Appearance = appearance26;
            this.bnVisitForum.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat;
            this.bnVisitForum.ImageSize = new System.Drawing.Size(24, 24);
            this.bnVisitForum.Location = new System.Drawing.Point(14, 165);
            this.bnVisitForum.Margin = new System.Windows.Forms.Padding(0);
            this.bnVisitForum.Name = "bnVisitForum";
            this.bnVisitForum.ShowFocusRect = false;
            this.bnVisitForum.ShowOutline = false;
            this.bnVisitForum.Size = new System.Drawing.Size(30, 30);
            this.bnVisitForum.TabIndex = 8;
            this.bnVisitForum.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnVisitForum.Click += new System.EventHandler(this.bnVisitForum_Click);
            this.bnVisitForum.MouseHover += new System.EventHandler(this.bnVisitForum_MouseHover);
            // 
            // uttmTips
            // 
            this.uttmTips.ContainingControl = this;
            // 
            // cbDesktopAlert
            // 
            this.cbDesktopAlert.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cbDesktopAlert.Checked = true;
            this.cbDesktopAlert.CheckState = System.Windows.Forms.CheckState.Checked;
            this.cbDesktopAlert.Location = new System.Drawing.Point(279, 210);
            this.cbDesktopAlert.Name = "cbDesktopAlert";
            this.cbDesktopAlert.Size = new System.Drawing.Size(296, 17);
            this.cbDesktopAlert.TabIndex = 7;
            this.cbDesktopAlert.Text = "Publish this summary as a desktop/screensaver alert";
            // 
            // lbWarning
            // 
            appearance28.ForeColor = System.Drawing.Color.Red;
            this.lbWarning.Appearance = appearance28;
            this.lbWarning.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbWarning.Location = new System.Drawing.Point(56, 365);
            this.lbWarning.Name = "lbWarning";
            this.lbWarning.Size = new System.Drawing.Size(523, 14);
            this.lbWarning.TabIndex = 58;
            this.lbWarning.Text = "The first column of query needs to be a number; typically this is a summary count" +
                ".";
            this.lbWarning.Visible = false;
            this.lbWarning.WrapText = false;
            // 
            // DefineEditSummary
            // 
            this.AcceptButton = this.bnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.bnCancel;
            this.ClientSize = new System.Drawing.Size(587, 416);
            this.Controls.Add(this.lbWarning);
            this.Controls.Add(this.cbDesktopAlert);
            this.Controls.Add(this.bnTestSQL);
            this.Controls.Add(this.linkLabel1);
            this.Controls.Add(this.bnVisitForum);
            this.Controls.Add(this.ultraLabel6);
            this.Controls.Add(this.uneMins);
            this.Controls.Add(this.ultraLabel5);
            this.Controls.Add(this.uneHours);
            this.Controls.Add(this.ultraLabel4);
            this.Controls.Add(this.ugSampleData);
            this.Controls.Add(this.ucbEnabled);
            this.Controls.Add(this.bnOK);
            this.Controls.Add(this.ultraLabel3);
            this.Controls.Add(this.bnCancel);
            this.Controls.Add(this.ultraLabel2);
            this.Controls.Add(this.ultraLabel1);
            this.Controls.Add(this.uneDays);
            this.Controls.Add(this.uteName);
            this.Controls.Add(this.uteSQL);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(603, 452);
            this.Name = "DefineEditSummary";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Define Summary";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.DefineEditSummary_FormClosing);
            this.Load += new System.EventHandler(this.DefineEditSummary_Load);
            ((System.ComponentModel.ISupportInitialize)(this.uteSQL)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uteName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uneDays)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ucbEnabled)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ugSampleData)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uneHours)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.uneMins)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbDesktopAlert)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteSQL;
        private Infragistics.Win.UltraWinEditors.UltraTextEditor uteName;
        private Infragistics.Win.Misc.UltraLabel ultraLabel1;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor uneDays;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private Infragistics.Win.Misc.UltraButton bnOK;
        private Infragistics.Win.Misc.UltraButton bnCancel;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor ucbEnabled;
        private System.Windows.Forms.ContextMenuStrip cmsInsertVariable;
        private Infragistics.Win.UltraWinGrid.UltraGrid ugSampleData;
        private Infragistics.Win.Misc.UltraButton bnTestSQL;
        private Infragistics.Win.Misc.UltraLabel ultraLabel4;
        private Infragistics.Win.Misc.UltraLabel ultraLabel5;
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor uneHours;
        private Infragistics.Win.Misc.UltraLabel ultraLabel6;
        private Infragistics.Win.UltraWinEditors.UltraNumericEditor uneMins;
        private System.Windows.Forms.LinkLabel linkLabel1;
        private Infragistics.Win.Misc.UltraButton bnVisitForum;
        internal Infragistics.Win.UltraWinToolTip.UltraToolTipManager uttmTips;
        private Infragistics.Win.UltraWinEditors.UltraCheckEditor cbDesktopAlert;
        private Infragistics.Win.Misc.UltraLabel lbWarning;
    }
}
