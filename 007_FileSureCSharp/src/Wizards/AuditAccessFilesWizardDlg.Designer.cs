namespace FileSureCSharp.Wizards
{
    partial class AuditAccessFilesWizardDlg
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AuditAccessFilesWizardDlg));
            Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Extensions", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Description");
            Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance30 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance31 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance32 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance33 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance34 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance35 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance36 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance37 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Infragistics.Win.Appearance appearance38 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance39 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance40 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance41 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance42 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance43 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance44 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance45 = new Infragistics.Win.Appearance();
            this.wizard1 = new DevComponents.DotNetBar.Wizard();
            this.SelectFileTypes = new DevComponents.DotNetBar.WizardPage();
            this.ugTypes = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.LocationChoice = new DevComponents.DotNetBar.WizardPage();
            this.bnCertainFolder = new Infragistics.Win.Misc.UltraButton();
            this.bnSomeDrives = new Infragistics.Win.Misc.UltraButton();
            this.bnAllDrives = new Infragistics.Win.Misc.UltraButton();
            this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
            this.SelectDrives = new DevComponents.DotNetBar.WizardPage();
            this.clbItems = new System.Windows.Forms.CheckedListBox();
            this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
            this.SelectFolder = new DevComponents.DotNetBar.WizardPage();
            this.bnBrowseForFolder = new Infragistics.Win.Misc.UltraButton();
            this.uteFolder = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.wpNotification = new DevComponents.DotNetBar.WizardPage();
            this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
            this.tbEmailReportTo = new System.Windows.Forms.TextBox();
            this.lblEmailReport = new Infragistics.Win.Misc.UltraLabel();
            this.cbEmailReport = new System.Windows.Forms.CheckBox();
            this.tbSendAlertTo = new System.Windows.Forms.TextBox();
            this.lblSendAlert = new Infragistics.Win.Misc.UltraLabel();
            this.cbAlert = new System.Windows.Forms.CheckBox();
            this.wizard1.SuspendLayout();
            this.SelectFileTypes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ugTypes)).BeginInit();
            this.LocationChoice.SuspendLayout();
            this.SelectDrives.SuspendLayout();
            this.SelectFolder.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolder)).BeginInit();
            this.wpNotification.SuspendLayout();
            this.SuspendLayout();
            // 
            // wizard1
            // 
            this.wizard1.Cursor = System.Windows.Forms.Cursors.Default;
            this.wizard1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.wizard1.FinishButtonTabIndex = 3;
            this.wizard1.FooterStyle.BackColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BackColorGradientAngle = 90;
            this.wizard1.FooterStyle.BorderBottomWidth = 1;
            this.wizard1.FooterStyle.BorderColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BorderLeftWidth = 1;
            this.wizard1.FooterStyle.BorderRightWidth = 1;
            this.wizard1.FooterStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Etched;
            this.wizard1.FooterStyle.BorderTopColor = System.Drawing.SystemColors.Control;
            this.wizard1.FooterStyle.BorderTopWidth = 1;
            this.wizard1.FooterStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.wizard1.FooterStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.wizard1.HeaderImage = ((System.Drawing.Image)(resources.GetObject("wizard1.HeaderImage")));
            this.wizard1.HeaderImageSize = new System.Drawing.Size(48, 48);
            this.wizard1.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.wizard1.HeaderStyle.BackColorGradientAngle = 90;
            this.wizard1.HeaderStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Etched;
            this.wizard1.HeaderStyle.BorderBottomWidth = 1;
            this.wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control;
            this.wizard1.HeaderStyle.BorderLeftWidth = 1;
            this.wizard1.HeaderStyle.BorderRightWidth = 1;
            this.wizard1.HeaderStyle.BorderTopWidth = 1;
            this.wizard1.HeaderStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center;
            this.wizard1.HeaderStyle.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.wizard1.HelpButtonVisible = false;
            this.wizard1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.wizard1.Location = new System.Drawing.Point(0, 0);
            this.wizard1.Name = "wizard1";
            this.wizard1.Size = new System.Drawing.Size(545, 295);
            this.wizard1.TabIndex = 0;
            this.wizard1.WizardPages.AddRange(new DevComponents.DotNetBar.WizardPage[] {
            this.SelectFileTypes,
            this.LocationChoice,
            this.SelectDrives,
            this.SelectFolder,
            this.wpNotification});
            this.wizard1.NextButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_NextButtonClick);
            this.wizard1.FinishButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_FinishButtonClick);
            this.wizard1.WizardPageChanged += new DevComponents.DotNetBar.WizardPageChangeEventHandler(this.wizard1_WizardPageChanged);
            // 
            // SelectFileTypes
            // 
            this.SelectFileTypes.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.SelectFileTypes.Controls.Add(this.ugTypes);
            this.SelectFileTypes.Location = new System.Drawing.Point(7, 72);
            this.SelectFileTypes.Name = "SelectFileTypes";
            this.SelectFileTypes.PageDescription = "Select the types of files for which you want to record user accesses.";
            this.SelectFileTypes.PageTitle = "What file types?";
            this.SelectFileTypes.Size = new System.Drawing.Size(531, 165);
            this.SelectFileTypes.TabIndex = 10;
            this.SelectFileTypes.Text = "wizardPage1";
            // 
            // ugTypes
            // 
            this.ugTypes.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            appearance22.BackColor = System.Drawing.Color.White;
            appearance22.BackColor2 = System.Drawing.Color.FromArgb(221, 221, 221);
            appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance22.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            this.ugTypes.DisplayLayout.AddNewBox.Appearance = appearance22;
            this.ugTypes.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            appearance23.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance23.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance23.ImageBackground")));
            appearance23.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
            appearance23.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance23.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugTypes.DisplayLayout.AddNewBox.ButtonAppearance = appearance23;
            this.ugTypes.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(21, 27, 85);
            this.ugTypes.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            appearance24.BackColor = System.Drawing.Color.White;
            this.ugTypes.DisplayLayout.Appearance = appearance24;
            this.ugTypes.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn1.Header.VisiblePosition = 1;
            ultraGridColumn2.Header.VisiblePosition = 0;
            ultraGridColumn2.Width = 253;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2});
            this.ugTypes.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            appearance25.BackColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance25.FontData.Name = "Trebuchet MS";
            appearance25.FontData.SizeInPoints = 9F;
            appearance25.ForeColor = System.Drawing.Color.White;
            appearance25.TextHAlignAsString = "Right";
            this.ugTypes.DisplayLayout.CaptionAppearance = appearance25;
            this.ugTypes.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedHeaderOffImage")));
            this.ugTypes.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedHeaderOnImage")));
            this.ugTypes.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedRowOffImage")));
            this.ugTypes.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedRowOnImage")));
            appearance26.FontData.BoldAsString = "True";
            appearance26.FontData.Name = "Trebuchet MS";
            appearance26.FontData.SizeInPoints = 10F;
            appearance26.ForeColor = System.Drawing.Color.FromArgb(60, 127, 177);
            appearance26.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance26.ImageBackground")));
            appearance26.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance26.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugTypes.DisplayLayout.GroupByBox.Appearance = appearance26;
            this.ugTypes.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ugTypes.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ugTypes.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ugTypes.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders;
            this.ugTypes.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
            this.ugTypes.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ugTypes.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
            this.ugTypes.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
            this.ugTypes.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
            this.ugTypes.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
            appearance27.BackColor = System.Drawing.Color.Transparent;
            this.ugTypes.DisplayLayout.Override.CardAreaAppearance = appearance27;
            appearance28.BorderColor = System.Drawing.Color.Transparent;
            appearance28.FontData.Name = "Verdana";
            this.ugTypes.DisplayLayout.Override.CellAppearance = appearance28;
            appearance29.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance29.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance29.ImageBackground")));
            appearance29.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugTypes.DisplayLayout.Override.CellButtonAppearance = appearance29;
            this.ugTypes.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.ugTypes.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            appearance30.BackColor = System.Drawing.Color.FromArgb(240, 248, 251);
            this.ugTypes.DisplayLayout.Override.FilterCellAppearance = appearance30;
            appearance31.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance31.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance31.ImageBackground")));
            appearance31.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
            this.ugTypes.DisplayLayout.Override.FilterClearButtonAppearance = appearance31;
            this.ugTypes.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
            appearance32.BackColor = System.Drawing.Color.FromArgb(251, 251, 251);
            appearance32.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
            this.ugTypes.DisplayLayout.Override.FilterRowPromptAppearance = appearance32;
            this.ugTypes.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
            appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.None;
            appearance33.FontData.BoldAsString = "True";
            appearance33.FontData.Name = "Trebuchet MS";
            appearance33.FontData.SizeInPoints = 10F;
            appearance33.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            appearance33.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance33.ImageBackground")));
            appearance33.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled;
            appearance33.TextHAlignAsString = "Left";
            appearance33.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
            this.ugTypes.DisplayLayout.Override.HeaderAppearance = appearance33;
            this.ugTypes.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ugTypes.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance34.BorderColor = System.Drawing.Color.Transparent;
            this.ugTypes.DisplayLayout.Override.RowAppearance = appearance34;
            appearance35.BackColor = System.Drawing.Color.White;
            this.ugTypes.DisplayLayout.Override.RowSelectorAppearance = appearance35;
            appearance36.BorderColor = System.Drawing.Color.Transparent;
            appearance36.ForeColor = System.Drawing.Color.Black;
            this.ugTypes.DisplayLayout.Override.SelectedCellAppearance = appearance36;
            appearance37.BorderColor = System.Drawing.Color.Transparent;
            appearance37.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
            appearance37.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance37.ImageBackground")));
            appearance37.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance37.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            this.ugTypes.DisplayLayout.Override.SelectedRowAppearance = appearance37;
            this.ugTypes.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ugTypes.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            appearance38.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance38.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.Appearance = appearance38;
            appearance39.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance39.ImageBackground")));
            appearance39.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook1.AppearanceHorizontal = appearance39;
            appearance40.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance40.ImageBackground")));
            appearance40.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance40.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.AppearanceVertical = appearance40;
            appearance41.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance41.ImageBackground")));
            appearance41.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook1.TrackAppearanceHorizontal = appearance41;
            appearance42.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance42.ImageBackground")));
            appearance42.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance42.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
            scrollBarLook1.TrackAppearanceVertical = appearance42;
            this.ugTypes.DisplayLayout.ScrollBarLook = scrollBarLook1;
            this.ugTypes.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ugTypes.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ugTypes.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
            this.ugTypes.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ugTypes.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ugTypes.Location = new System.Drawing.Point(0, 0);
            this.ugTypes.Name = "ugTypes";
            this.ugTypes.Size = new System.Drawing.Size(531, 165);
            this.ugTypes.TabIndex = 3;
            this.ugTypes.Text = "Registered types";
            this.ugTypes.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.ugTypes.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.ugTypes_AfterSelectChange);
            // 
            // LocationChoice
            // 
            this.LocationChoice.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.LocationChoice.AntiAlias = false;
            this.LocationChoice.Controls.Add(this.bnCertainFolder);
            this.LocationChoice.Controls.Add(this.bnSomeDrives);
            this.LocationChoice.Controls.Add(this.bnAllDrives);
            this.LocationChoice.Controls.Add(this.ultraLabel3);
            this.LocationChoice.Location = new System.Drawing.Point(7, 72);
            this.LocationChoice.Name = "LocationChoice";
            this.LocationChoice.PageDescription = "Select the location where the files are located.";
            this.LocationChoice.PageTitle = "Where are the files?";
            this.LocationChoice.Size = new System.Drawing.Size(531, 165);
            this.LocationChoice.TabIndex = 8;
            // 
            // bnCertainFolder
            // 
            this.bnCertainFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton;
            this.bnCertainFolder.Location = new System.Drawing.Point(73, 28);
            this.bnCertainFolder.Name = "bnCertainFolder";
            this.bnCertainFolder.Size = new System.Drawing.Size(413, 39);
            this.bnCertainFolder.TabIndex = 7;
            this.bnCertainFolder.Text = "Only in a single folder";
            this.bnCertainFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnCertainFolder.Click += new System.EventHandler(this.bnCertainFolder_Click);
            // 
            // bnSomeDrives
            // 
            this.bnSomeDrives.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton;
            this.bnSomeDrives.Location = new System.Drawing.Point(73, 118);
            this.bnSomeDrives.Name = "bnSomeDrives";
            this.bnSomeDrives.Size = new System.Drawing.Size(413, 39);
            this.bnSomeDrives.TabIndex = 6;
            this.bnSomeDrives.Text = "Only on some of the drives";
            this.bnSomeDrives.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnSomeDrives.Click += new System.EventHandler(this.bnSomeDrives_Click);
            // 
            // bnAllDrives
            // 
            this.bnAllDrives.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton;
            this.bnAllDrives.Location = new System.Drawing.Point(73, 73);
            this.bnAllDrives.Name = "bnAllDrives";
            this.bnAllDrives.Size = new System.Drawing.Size(413, 39);
            this.bnAllDrives.TabIndex = 5;
            this.bnAllDrives.Text = "All over the place";
            this.bnAllDrives.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
            this.bnAllDrives.Click += new System.EventHandler(this.bnAllDrives_Click);
            // 
            // ultraLabel3
            // 
            this.ultraLabel3.AutoSize = true;
            this.ultraLabel3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.ultraLabel3.Location = new System.Drawing.Point(44, 7);
            this.ultraLabel3.Name = "ultraLabel3";
            this.ultraLabel3.Size = new System.Drawing.Size(117, 14);
            this.ultraLabel3.TabIndex = 4;
            this.ultraLabel3.Text = "Where are these files?";
            // 
            // SelectDrives
            // 
            this.SelectDrives.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.SelectDrives.AntiAlias = false;
            this.SelectDrives.Controls.Add(this.clbItems);
            this.SelectDrives.Controls.Add(this.ultraLabel2);
            this.SelectDrives.Location = new System.Drawing.Point(7, 72);
            this.SelectDrives.Name = "SelectDrives";
            this.SelectDrives.PageDescription = "Select the drives containing the files for which you want to record user accesses.";
            this.SelectDrives.PageTitle = "What drives?";
            this.SelectDrives.Size = new System.Drawing.Size(531, 165);
            this.SelectDrives.TabIndex = 9;
            // 
            // clbItems
            // 
            this.clbItems.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.clbItems.CheckOnClick = true;
            this.clbItems.FormattingEnabled = true;
            this.clbItems.Location = new System.Drawing.Point(74, 23);
            this.clbItems.MultiColumn = true;
            this.clbItems.Name = "clbItems";
            this.clbItems.Size = new System.Drawing.Size(412, 124);
            this.clbItems.TabIndex = 3;
            this.clbItems.MouseClick += new System.Windows.Forms.MouseEventHandler(this.clbItems_MouseClick);
            // 
            // ultraLabel2
            // 
            this.ultraLabel2.AutoSize = true;
            this.ultraLabel2.Location = new System.Drawing.Point(44, 3);
            this.ultraLabel2.Name = "ultraLabel2";
            this.ultraLabel2.Size = new System.Drawing.Size(267, 14);
            this.ultraLabel2.TabIndex = 2;
            this.ultraLabel2.Text = "Select the drives where you want monitor accesses::";
            // 
            // SelectFolder
            // 
            this.SelectFolder.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.SelectFolder.Controls.Add(this.bnBrowseForFolder);
            this.SelectFolder.Controls.Add(this.uteFolder);
            this.SelectFolder.Location = new System.Drawing.Point(7, 72);
            this.SelectFolder.Name = "SelectFolder";
            this.SelectFolder.PageDescription = "Enter (or browse for) the folder containing the files for which you want to record user accesses; sub-folders will be included.";
            this.SelectFolder.PageTitle = "What Folder?";
            this.SelectFolder.Size = new System.Drawing.Size(531, 165);
            this.SelectFolder.TabIndex = 11;
            this.SelectFolder.Text = "wizardPage4";
            // 
            // bnBrowseForFolder
            // 
            this.bnBrowseForFolder.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton;
            this.bnBrowseForFolder.Location = new System.Drawing.Point(434, 72);
            this.bnBrowseForFolder.Name = "bnBrowseForFolder";
            this.bnBrowseForFolder.Size = new System.Drawing.Size(93, 23);
            this.bnBrowseForFolder.TabIndex = 7;
            this.bnBrowseForFolder.Text = "Browse";
            this.bnBrowseForFolder.Click += new System.EventHandler(this.bnBrowseForFolder_Click);
            // 
            // uteFolder
            // 
            this.uteFolder.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.uteFolder.Location = new System.Drawing.Point(4, 73);
            this.uteFolder.Name = "uteFolder";
            this.uteFolder.Size = new System.Drawing.Size(424, 21);
            this.uteFolder.TabIndex = 0;
            this.uteFolder.ValueChanged += new System.EventHandler(this.uteFolder_ValueChanged);
            this.uteFolder.TextChanged += new System.EventHandler(this.uteFolder_TextChanged);
            // 
            // wpNotification
            // 
            this.wpNotification.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.wpNotification.Controls.Add(this.ultraLabel1);
            this.wpNotification.Controls.Add(this.tbEmailReportTo);
            this.wpNotification.Controls.Add(this.lblEmailReport);
            this.wpNotification.Controls.Add(this.cbEmailReport);
            this.wpNotification.Controls.Add(this.tbSendAlertTo);
            this.wpNotification.Controls.Add(this.lblSendAlert);
            this.wpNotification.Controls.Add(this.cbAlert);
            this.wpNotification.Location = new System.Drawing.Point(7, 72);
            this.wpNotification.Name = "wpNotification";
            this.wpNotification.PageDescription = "Would you like to be notified when someone accesses this files?";
            this.wpNotification.PageTitle = "Do you want a notification?";
            this.wpNotification.Size = new System.Drawing.Size(531, 165);
            this.wpNotification.TabIndex = 12;
            this.wpNotification.Text = "Notification";
            // 
            // ultraLabel1
            // 
            appearance43.BackColor = System.Drawing.Color.Transparent;
            this.ultraLabel1.Appearance = appearance43;
            this.ultraLabel1.AutoSize = true;
            this.ultraLabel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ultraLabel1.Location = new System.Drawing.Point(94, 49);
            this.ultraLabel1.Name = "ultraLabel1";
            this.ultraLabel1.Size = new System.Drawing.Size(321, 14);
            this.ultraLabel1.TabIndex = 23;
            this.ultraLabel1.Text = "Note:  Alerting on file accesses could generate a lot of email.";
            // 
            // tbEmailReportTo
            // 
            this.tbEmailReportTo.Location = new System.Drawing.Point(161, 98);
            this.tbEmailReportTo.Name = "tbEmailReportTo";
            this.tbEmailReportTo.Size = new System.Drawing.Size(315, 20);
            this.tbEmailReportTo.TabIndex = 22;
            this.tbEmailReportTo.TextChanged += new System.EventHandler(this.tbEmailReportTo_TextChanged);
            // 
            // lblEmailReport
            // 
            appearance44.BackColor = System.Drawing.Color.Transparent;
            this.lblEmailReport.Appearance = appearance44;
            this.lblEmailReport.AutoSize = true;
            this.lblEmailReport.Location = new System.Drawing.Point(78, 101);
            this.lblEmailReport.Name = "lblEmailReport";
            this.lblEmailReport.Size = new System.Drawing.Size(79, 14);
            this.lblEmailReport.TabIndex = 21;
            this.lblEmailReport.Text = "Send report to:";
            // 
            // cbEmailReport
            // 
            this.cbEmailReport.AutoSize = true;
            this.cbEmailReport.Location = new System.Drawing.Point(55, 78);
            this.cbEmailReport.Name = "cbEmailReport";
            this.cbEmailReport.Size = new System.Drawing.Size(107, 17);
            this.cbEmailReport.TabIndex = 20;
            this.cbEmailReport.Text = "Email me a report";
            this.cbEmailReport.UseVisualStyleBackColor = true;
            this.cbEmailReport.CheckedChanged += new System.EventHandler(this.cbEmailReport_CheckedChanged);
            // 
            // tbSendAlertTo
            // 
            this.tbSendAlertTo.Location = new System.Drawing.Point(161, 26);
            this.tbSendAlertTo.Name = "tbSendAlertTo";
            this.tbSendAlertTo.Size = new System.Drawing.Size(315, 20);
            this.tbSendAlertTo.TabIndex = 19;
            this.tbSendAlertTo.TextChanged += new System.EventHandler(this.tbSendAlertTo_TextChanged);
            // 
            // lblSendAlert
            // 
            appearance45.BackColor = System.Drawing.Color.Transparent;
            this.lblSendAlert.Appearance = appearance45;
            this.lblSendAlert.AutoSize = true;
            this.lblSendAlert.Location = new System.Drawing.Point(78, 29);
            this.lblSendAlert.Name = "lblSendAlert";
            this.lblSendAlert.Size = new System.Drawing.Size(71, 14);
            this.lblSendAlert.TabIndex = 18;
            this.lblSendAlert.Text = "Send alert to:";
            // 
            // cbAlert
            // 
            this.cbAlert.AutoSize = true;
            this.cbAlert.Location = new System.Drawing.Point(55, 6);
            this.cbAlert.Name = "cbAlert";
            this.cbAlert.Size = new System.Drawing.Size(136, 17);
            this.cbAlert.TabIndex = 17;
            this.cbAlert.Text = "Send me an e-mail alert";
            this.cbAlert.UseVisualStyleBackColor = true;
            this.cbAlert.CheckedChanged += new System.EventHandler(this.cbAlert_CheckedChanged);
            // 
            // AuditAccessFilesWizardDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(545, 295);
            this.Controls.Add(this.wizard1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "AuditAccessFilesWizardDlg";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Audit Access to Files";
            this.Load += new System.EventHandler(this.AuditAccessFilesWizardDlg_Load);
            this.wizard1.ResumeLayout(false);
            this.SelectFileTypes.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ugTypes)).EndInit();
            this.LocationChoice.ResumeLayout(false);
            this.LocationChoice.PerformLayout();
            this.SelectDrives.ResumeLayout(false);
            this.SelectDrives.PerformLayout();
            this.SelectFolder.ResumeLayout(false);
            this.SelectFolder.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.uteFolder)).EndInit();
            this.wpNotification.ResumeLayout(false);
            this.wpNotification.PerformLayout();
            this.ResumeLayout(false);

        }

        private DevComponents.DotNetBar.Wizard wizard1;
        private DevComponents.DotNetBar.WizardPage LocationChoice;
        private DevComponents.DotNetBar.WizardPage SelectDrives;
        private DevComponents.DotNetBar.WizardPage SelectFileTypes;
        private DevComponents.DotNetBar.WizardPage SelectFolder;
        internal Infragistics.Win.UltraWinGrid.UltraGrid ugTypes;
        private Infragistics.Win.Misc.UltraButton bnCertainFolder;
        private Infragistics.Win.Misc.UltraButton bnSomeDrives;
        private Infragistics.Win.Misc.UltraButton bnAllDrives;
        private Infragistics.Win.Misc.UltraLabel ultraLabel3;
        private System.Windows.Forms.CheckedListBox clbItems;
        private Infragistics.Win.Misc.UltraLabel ultraLabel2;
        internal Infragistics.Win.Misc.UltraButton bnBrowseForFolder;
        internal Infragistics.Win.UltraWinEditors.UltraTextEditor uteFolder;
        private DevComponents.DotNetBar.WizardPage wpNotification;
        internal System.Windows.Forms.TextBox tbEmailReportTo;
        internal Infragistics.Win.Misc.UltraLabel lblEmailReport;
        private System.Windows.Forms.CheckBox cbEmailReport;
        internal System.Windows.Forms.TextBox tbSendAlertTo;
        internal Infragistics.Win.Misc.UltraLabel lblSendAlert;
        private System.Windows.Forms.CheckBox cbAlert;
        internal Infragistics.Win.Misc.UltraLabel ultraLabel1;
    }
}
