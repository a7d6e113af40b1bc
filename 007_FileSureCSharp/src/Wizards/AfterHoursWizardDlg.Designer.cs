namespace FileSureCSharp.Wizards
{
	partial class AfterHoursWizardDlg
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

		#region Windows Form Designer generated code

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AfterHoursWizardDlg));
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Extensions");
			Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Description", -1, null, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, false);
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
			Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
			this.wizard1 = new DevComponents.DotNetBar.Wizard();
			this.FileTypesType = new DevComponents.DotNetBar.WizardPage();
			this.bnCertainFileTypes = new Infragistics.Win.Misc.UltraButton();
			this.bnAllFiles = new Infragistics.Win.Misc.UltraButton();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			this.SelectFileTypes = new DevComponents.DotNetBar.WizardPage();
			this.ugTypes = new Infragistics.Win.UltraWinGrid.UltraGrid();
			this.SelectFileLocation = new DevComponents.DotNetBar.WizardPage();
			this.WhereAreTheFiles = new DevComponents.DotNetBar.WizardPage();
			this.bnCertainFolder = new Infragistics.Win.Misc.UltraButton();
			this.bnSomeDrives = new Infragistics.Win.Misc.UltraButton();
			this.bnAllDrives = new Infragistics.Win.Misc.UltraButton();
			this.ultraLabel3 = new Infragistics.Win.Misc.UltraLabel();
			this.SelectWhatDrives = new DevComponents.DotNetBar.WizardPage();
			this.clbItems = new System.Windows.Forms.CheckedListBox();
			this.ultraLabel2 = new Infragistics.Win.Misc.UltraLabel();
			this.WhatFolder = new DevComponents.DotNetBar.WizardPage();
			this.bnBrowseForFolder = new Infragistics.Win.Misc.UltraButton();
			this.uteFolder = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
			this.wizard1.SuspendLayout();
			this.FileTypesType.SuspendLayout();
			this.SelectFileTypes.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.ugTypes)).BeginInit();
			this.SelectFileLocation.SuspendLayout();
			this.WhereAreTheFiles.SuspendLayout();
			this.SelectWhatDrives.SuspendLayout();
			this.WhatFolder.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.uteFolder)).BeginInit();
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
			this.FileTypesType,
			this.SelectFileTypes,
			this.SelectFileLocation,
			this.SelectWhatDrives,
			this.WhatFolder});
			this.wizard1.NextButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_NextButtonClick);
			this.wizard1.FinishButtonClick += new System.ComponentModel.CancelEventHandler(this.wizard1_FinishButtonClick);
			// 
			// FileTypesType
			// 
			this.FileTypesType.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.FileTypesType.AntiAlias = false;
			this.FileTypesType.Controls.Add(this.bnCertainFileTypes);
			this.FileTypesType.Controls.Add(this.bnAllFiles);
			this.FileTypesType.Controls.Add(this.ultraLabel1);
			this.FileTypesType.Location = new System.Drawing.Point(7, 72);
			this.FileTypesType.Name = "FileTypesType";
			this.FileTypesType.NextButtonVisible = DevComponents.DotNetBar.eWizardButtonState.False;
			this.FileTypesType.PageDescription = "Time slot filters keeps data safe from changes during non-working hours.  This targets hackers and other unwanted user changes.";
			this.FileTypesType.PageTitle = "After Hour Changes";
			this.FileTypesType.Size = new System.Drawing.Size(531, 165);
			this.FileTypesType.TabIndex = 0;
			// 
			// bnCertainFileTypes
			// 
			this.bnCertainFileTypes.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
			this.bnCertainFileTypes.Location = new System.Drawing.Point(63, 94);
			this.bnCertainFileTypes.Name = "bnCertainFileTypes";
			this.bnCertainFileTypes.Size = new System.Drawing.Size(413, 39);
			this.bnCertainFileTypes.TabIndex = 2;
			this.bnCertainFileTypes.Text = "Just Some Types of Files";
			this.bnCertainFileTypes.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnCertainFileTypes.Click += new System.EventHandler(this.bnCertainFileTypes_Click);
			// 
			// bnAllFiles
			// 
			this.bnAllFiles.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
			this.bnAllFiles.Location = new System.Drawing.Point(63, 37);
			this.bnAllFiles.Name = "bnAllFiles";
			this.bnAllFiles.Size = new System.Drawing.Size(413, 39);
			this.bnAllFiles.TabIndex = 1;
			this.bnAllFiles.Text = "All Files";
			this.bnAllFiles.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnAllFiles.Click += new System.EventHandler(this.bnAllFiles_Click);
			// 
			// ultraLabel1
			// 
			this.ultraLabel1.AutoSize = true;
			this.ultraLabel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
			this.ultraLabel1.Location = new System.Drawing.Point(29, 3);
			this.ultraLabel1.Name = "ultraLabel1";
			this.ultraLabel1.Size = new System.Drawing.Size(335, 14);
			this.ultraLabel1.TabIndex = 0;
			this.ultraLabel1.Text = "What file types would you like to protect from After Hour changes?";
			// 
			// SelectFileTypes
			// 
			this.SelectFileTypes.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.SelectFileTypes.AntiAlias = false;
			this.SelectFileTypes.Controls.Add(this.ugTypes);
			this.SelectFileTypes.Location = new System.Drawing.Point(7, 72);
			this.SelectFileTypes.Name = "SelectFileTypes";
			this.SelectFileTypes.PageDescription = "Select what types of files you want to protect.";
			this.SelectFileTypes.PageTitle = "What file types?";
			this.SelectFileTypes.Size = new System.Drawing.Size(531, 165);
			this.SelectFileTypes.TabIndex = 10;
			// 
			// ugTypes
			// 
			this.ugTypes.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			appearance1.BackColor = System.Drawing.Color.White;
			appearance1.BackColor2 = System.Drawing.Color.FromArgb(221, 221, 221);
			appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance1.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
			this.ugTypes.DisplayLayout.AddNewBox.Appearance = appearance1;
			this.ugTypes.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			appearance2.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
			appearance2.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance2.ImageBackground")));
			appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
			appearance2.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugTypes.DisplayLayout.AddNewBox.ButtonAppearance = appearance2;
			this.ugTypes.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(21, 27, 85);
			this.ugTypes.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
			appearance3.BackColor = System.Drawing.Color.White;
			this.ugTypes.DisplayLayout.Appearance = appearance3;
			this.ugTypes.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
			ultraGridColumn1.Header.VisiblePosition = 1;
			ultraGridColumn2.Header.VisiblePosition = 0;
			ultraGridColumn2.Width = 253;
			ultraGridBand1.Columns.AddRange(new object[] {
			ultraGridColumn1,
			ultraGridColumn2});
			this.ugTypes.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
			appearance4.BackColor = System.Drawing.Color.FromArgb(21, 27, 85);
			appearance4.FontData.Name = "Trebuchet MS";
			appearance4.FontData.SizeInPoints = 9F;
			appearance4.ForeColor = System.Drawing.Color.White;
			appearance4.TextHAlignAsString = "Right";
			this.ugTypes.DisplayLayout.CaptionAppearance = appearance4;
			this.ugTypes.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedHeaderOffImage")));
			this.ugTypes.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedHeaderOnImage")));
			this.ugTypes.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedRowOffImage")));
			this.ugTypes.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("ugTypes.DisplayLayout.FixedRowOnImage")));
			appearance5.FontData.BoldAsString = "True";
			appearance5.FontData.Name = "Trebuchet MS";
			appearance5.FontData.SizeInPoints = 10F;
			appearance5.ForeColor = System.Drawing.Color.FromArgb(60, 127, 177);
			appearance5.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance5.ImageBackground")));
			appearance5.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
			appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugTypes.DisplayLayout.GroupByBox.Appearance = appearance5;
			this.ugTypes.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			this.ugTypes.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
			this.ugTypes.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.ugTypes.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders;
			this.ugTypes.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True;
			this.ugTypes.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
			this.ugTypes.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
			this.ugTypes.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None;
			this.ugTypes.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
			this.ugTypes.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless;
			appearance6.BackColor = System.Drawing.Color.Transparent;
			this.ugTypes.DisplayLayout.Override.CardAreaAppearance = appearance6;
			appearance7.BorderColor = System.Drawing.Color.Transparent;
			appearance7.FontData.Name = "Verdana";
			this.ugTypes.DisplayLayout.Override.CellAppearance = appearance7;
			appearance8.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
			appearance8.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance8.ImageBackground")));
			appearance8.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugTypes.DisplayLayout.Override.CellButtonAppearance = appearance8;
			this.ugTypes.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
			this.ugTypes.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
			appearance9.BackColor = System.Drawing.Color.FromArgb(240, 248, 251);
			this.ugTypes.DisplayLayout.Override.FilterCellAppearance = appearance9;
			appearance10.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
			appearance10.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance10.ImageBackground")));
			appearance10.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			this.ugTypes.DisplayLayout.Override.FilterClearButtonAppearance = appearance10;
			this.ugTypes.DisplayLayout.Override.FilterEvaluationTrigger = Infragistics.Win.UltraWinGrid.FilterEvaluationTrigger.OnCellValueChange;
			this.ugTypes.DisplayLayout.Override.FilterOperatorDefaultValue = Infragistics.Win.UltraWinGrid.FilterOperatorDefaultValue.Contains;
			appearance11.BackColor = System.Drawing.Color.FromArgb(251, 251, 251);
			appearance11.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
			this.ugTypes.DisplayLayout.Override.FilterRowPromptAppearance = appearance11;
			this.ugTypes.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow;
			appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance12.FontData.BoldAsString = "True";
			appearance12.FontData.Name = "Trebuchet MS";
			appearance12.FontData.SizeInPoints = 10F;
			appearance12.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			appearance12.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance12.ImageBackground")));
			appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled;
			appearance12.TextHAlignAsString = "Left";
			appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
			this.ugTypes.DisplayLayout.Override.HeaderAppearance = appearance12;
			this.ugTypes.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
			this.ugTypes.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
			appearance13.BorderColor = System.Drawing.Color.Transparent;
			this.ugTypes.DisplayLayout.Override.RowAppearance = appearance13;
			appearance14.BackColor = System.Drawing.Color.White;
			this.ugTypes.DisplayLayout.Override.RowSelectorAppearance = appearance14;
			appearance15.BorderColor = System.Drawing.Color.Transparent;
			appearance15.ForeColor = System.Drawing.Color.Black;
			this.ugTypes.DisplayLayout.Override.SelectedCellAppearance = appearance15;
			appearance16.BorderColor = System.Drawing.Color.Transparent;
			appearance16.ForeColor = System.Drawing.Color.FromArgb(21, 27, 85);
			appearance16.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance16.ImageBackground")));
			appearance16.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
			appearance16.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.ugTypes.DisplayLayout.Override.SelectedRowAppearance = appearance16;
			this.ugTypes.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.ugTypes.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
			appearance17.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
			appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.Appearance = appearance17;
			appearance18.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance18.ImageBackground")));
			appearance18.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
			scrollBarLook1.AppearanceHorizontal = appearance18;
			appearance19.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance19.ImageBackground")));
			appearance19.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
			appearance19.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.AppearanceVertical = appearance19;
			appearance20.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance20.ImageBackground")));
			appearance20.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
			scrollBarLook1.TrackAppearanceHorizontal = appearance20;
			appearance21.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance21.ImageBackground")));
			appearance21.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
			appearance21.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.TrackAppearanceVertical = appearance21;
			this.ugTypes.DisplayLayout.ScrollBarLook = scrollBarLook1;
			this.ugTypes.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
			this.ugTypes.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.ugTypes.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
			this.ugTypes.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
			this.ugTypes.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
			this.ugTypes.Location = new System.Drawing.Point(0, 0);
			this.ugTypes.Name = "ugTypes";
			this.ugTypes.Size = new System.Drawing.Size(531, 165);
			this.ugTypes.TabIndex = 4;
			this.ugTypes.Text = "Registered types";
			this.ugTypes.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.ugTypes.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.ugTypes_AfterSelectChange);
			// 
			// SelectFileLocation
			// 
			this.SelectFileLocation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.SelectFileLocation.AntiAlias = false;
			this.SelectFileLocation.Controls.Add(this.WhereAreTheFiles);
			this.SelectFileLocation.Location = new System.Drawing.Point(7, 72);
			this.SelectFileLocation.Name = "SelectFileLocation";
			this.SelectFileLocation.NextButtonVisible = DevComponents.DotNetBar.eWizardButtonState.False;
			this.SelectFileLocation.PageDescription = "Select where the files you want to protect from After Hour changes are located.";
			this.SelectFileLocation.PageTitle = "Where are the files?";
			this.SelectFileLocation.Size = new System.Drawing.Size(531, 165);
			this.SelectFileLocation.TabIndex = 9;
			// 
			// WhereAreTheFiles
			// 
			this.WhereAreTheFiles.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.WhereAreTheFiles.AntiAlias = false;
			this.WhereAreTheFiles.Controls.Add(this.bnCertainFolder);
			this.WhereAreTheFiles.Controls.Add(this.bnSomeDrives);
			this.WhereAreTheFiles.Controls.Add(this.bnAllDrives);
			this.WhereAreTheFiles.Controls.Add(this.ultraLabel3);
			this.WhereAreTheFiles.Location = new System.Drawing.Point(0, 0);
			this.WhereAreTheFiles.Name = "WhereAreTheFiles";
			this.WhereAreTheFiles.NextButtonVisible = DevComponents.DotNetBar.eWizardButtonState.False;
			this.WhereAreTheFiles.PageDescription = "Accidental draggers can cause massive grief to both users and IT staffs.  A half second drag results in 4 hours of restoring from backups.";
			this.WhereAreTheFiles.PageTitle = "This is wrong";
			this.WhereAreTheFiles.Size = new System.Drawing.Size(531, 165);
			this.WhereAreTheFiles.TabIndex = 8;
			// 
			// bnCertainFolder
			// 
			this.bnCertainFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
			this.bnCertainFolder.Location = new System.Drawing.Point(58, 24);
			this.bnCertainFolder.Name = "bnCertainFolder";
			this.bnCertainFolder.Size = new System.Drawing.Size(413, 39);
			this.bnCertainFolder.TabIndex = 3;
			this.bnCertainFolder.Text = "They are all in a certain folder (and subfolders)";
			this.bnCertainFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnCertainFolder.Click += new System.EventHandler(this.bnCertainFolder_Click);
			// 
			// bnSomeDrives
			// 
			this.bnSomeDrives.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
			this.bnSomeDrives.Location = new System.Drawing.Point(58, 114);
			this.bnSomeDrives.Name = "bnSomeDrives";
			this.bnSomeDrives.Size = new System.Drawing.Size(413, 39);
			this.bnSomeDrives.TabIndex = 2;
			this.bnSomeDrives.Text = "They are on just some of the drives.";
			this.bnSomeDrives.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnSomeDrives.Click += new System.EventHandler(this.bnSomeDrives_Click);
			// 
			// bnAllDrives
			// 
			this.bnAllDrives.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
			this.bnAllDrives.Location = new System.Drawing.Point(58, 69);
			this.bnAllDrives.Name = "bnAllDrives";
			this.bnAllDrives.Size = new System.Drawing.Size(413, 39);
			this.bnAllDrives.TabIndex = 1;
			this.bnAllDrives.Text = "They are on every drive on the computer.";
			this.bnAllDrives.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnAllDrives.Click += new System.EventHandler(this.bnAllDrives_Click);
			// 
			// ultraLabel3
			// 
			this.ultraLabel3.AutoSize = true;
			this.ultraLabel3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
			this.ultraLabel3.Location = new System.Drawing.Point(29, 3);
			this.ultraLabel3.Name = "ultraLabel3";
			this.ultraLabel3.Size = new System.Drawing.Size(117, 14);
			this.ultraLabel3.TabIndex = 0;
			this.ultraLabel3.Text = "Where are these files?";
			// 
			// SelectWhatDrives
			// 
			this.SelectWhatDrives.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.SelectWhatDrives.AntiAlias = false;
			this.SelectWhatDrives.Controls.Add(this.clbItems);
			this.SelectWhatDrives.Controls.Add(this.ultraLabel2);
			this.SelectWhatDrives.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
			this.SelectWhatDrives.Location = new System.Drawing.Point(7, 72);
			this.SelectWhatDrives.Name = "SelectWhatDrives";
			this.SelectWhatDrives.PageDescription = "Select what drives contains the files to protect.";
			this.SelectWhatDrives.PageTitle = "What drives?";
			this.SelectWhatDrives.Size = new System.Drawing.Size(531, 165);
			this.SelectWhatDrives.TabIndex = 8;
			// 
			// clbItems
			// 
			this.clbItems.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.clbItems.CheckOnClick = true;
			this.clbItems.FormattingEnabled = true;
			this.clbItems.Location = new System.Drawing.Point(59, 23);
			this.clbItems.MultiColumn = true;
			this.clbItems.Name = "clbItems";
			this.clbItems.Size = new System.Drawing.Size(412, 139);
			this.clbItems.TabIndex = 1;
			this.clbItems.MouseUp += new System.Windows.Forms.MouseEventHandler(this.clbItems_MouseUp);
			this.clbItems.MouseClick += new System.Windows.Forms.MouseEventHandler(this.clbItems_MouseClick);
			// 
			// ultraLabel2
			// 
			this.ultraLabel2.AutoSize = true;
			this.ultraLabel2.Location = new System.Drawing.Point(29, 3);
			this.ultraLabel2.Name = "ultraLabel2";
			this.ultraLabel2.Size = new System.Drawing.Size(283, 14);
			this.ultraLabel2.TabIndex = 0;
			this.ultraLabel2.Text = "Select the drives you want monitor folder operations on:";
			// 
			// WhatFolder
			// 
			this.WhatFolder.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
			| System.Windows.Forms.AnchorStyles.Left)
			| System.Windows.Forms.AnchorStyles.Right)));
			this.WhatFolder.AntiAlias = false;
			this.WhatFolder.Controls.Add(this.bnBrowseForFolder);
			this.WhatFolder.Controls.Add(this.uteFolder);
			this.WhatFolder.Location = new System.Drawing.Point(7, 72);
			this.WhatFolder.Name = "WhatFolder";
			this.WhatFolder.PageDescription = "Enter (or browse for) the folder than contains the files you want to protect from After Hour changes; Sub-folders will be included.";
			this.WhatFolder.PageTitle = "What Folder?";
			this.WhatFolder.Size = new System.Drawing.Size(531, 165);
			this.WhatFolder.TabIndex = 0;
			this.WhatFolder.AfterPageDisplayed += new DevComponents.DotNetBar.WizardPageChangeEventHandler(this.WhatFolder_AfterPageDisplayed);
			// 
			// bnBrowseForFolder
			// 
			this.bnBrowseForFolder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton;
			this.bnBrowseForFolder.Location = new System.Drawing.Point(435, 71);
			this.bnBrowseForFolder.Name = "bnBrowseForFolder";
			this.bnBrowseForFolder.Size = new System.Drawing.Size(93, 23);
			this.bnBrowseForFolder.TabIndex = 1;
			this.bnBrowseForFolder.Text = "Browse";
			this.bnBrowseForFolder.UseOsThemes = Infragistics.Win.DefaultableBoolean.False;
			this.bnBrowseForFolder.Click += new System.EventHandler(this.bnBrowseForFolder_Click);
			// 
			// uteFolder
			// 
			this.uteFolder.Location = new System.Drawing.Point(5, 73);
			this.uteFolder.Name = "uteFolder";
			this.uteFolder.Size = new System.Drawing.Size(424, 21);
			this.uteFolder.TabIndex = 0;
			this.uteFolder.ValueChanged += new System.EventHandler(this.uteFolder_ValueChanged);
			// 
			// AfterHoursWizardDlg
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(545, 295);
			this.Controls.Add(this.wizard1);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "AfterHoursWizardDlg";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Protect Files from After Hour Changes";
			this.Load += new System.EventHandler(this.AfterHoursWizardDlg_Load);
			this.wizard1.ResumeLayout(false);
			this.FileTypesType.ResumeLayout(false);
			this.FileTypesType.PerformLayout();
			this.SelectFileTypes.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.ugTypes)).EndInit();
			this.SelectFileLocation.ResumeLayout(false);
			this.WhereAreTheFiles.ResumeLayout(false);
			this.WhereAreTheFiles.PerformLayout();
			this.SelectWhatDrives.ResumeLayout(false);
			this.SelectWhatDrives.PerformLayout();
			this.WhatFolder.ResumeLayout(false);
			this.WhatFolder.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.uteFolder)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion

		private DevComponents.DotNetBar.Wizard wizard1;
		private DevComponents.DotNetBar.WizardPage FileTypesType;
		private Infragistics.Win.Misc.UltraButton bnAllFiles;
		private Infragistics.Win.Misc.UltraLabel ultraLabel1;
		private DevComponents.DotNetBar.WizardPage SelectWhatDrives;
		private Infragistics.Win.Misc.UltraButton bnCertainFileTypes;
		private Infragistics.Win.Misc.UltraLabel ultraLabel2;
		private System.Windows.Forms.CheckedListBox clbItems;
		private DevComponents.DotNetBar.WizardPage SelectFileLocation;
		private DevComponents.DotNetBar.WizardPage SelectFileTypes;
		private DevComponents.DotNetBar.WizardPage WhatFolder;
		internal Infragistics.Win.Misc.UltraButton bnBrowseForFolder;
		internal Infragistics.Win.UltraWinEditors.UltraTextEditor uteFolder;
		private DevComponents.DotNetBar.WizardPage WhereAreTheFiles;
		private Infragistics.Win.Misc.UltraButton bnCertainFolder;
		private Infragistics.Win.Misc.UltraButton bnSomeDrives;
		private Infragistics.Win.Misc.UltraButton bnAllDrives;
		private Infragistics.Win.Misc.UltraLabel ultraLabel3;
		internal Infragistics.Win.UltraWinGrid.UltraGrid ugTypes;
	}
}
