namespace DevExpress.XtraEditors.Mask.Design
{
    using DevExpress.Data.Mask.MaskManager.ManagerInfo;
    using DevExpress.Utils;
    using DevExpress.Utils.Layout;
    using DevExpress.Utils.MVVM;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Controls;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    partial class CustomMaskSpecifiersEditor
    {
        IContainer components;

        protected override void Dispose(bool disposing)
        {
            if(disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.bsPlaceholders = new BindingSource(this.components);
            this.rootPanel = new TablePanel();
            this.btnCreate = new SimpleButton();
            this.teTestInput = new TextEdit();
            this.lnkDetails = new HyperlinkLabelControl();
            this.lbPlaceholders = new PlaceholdersListBox();
            this.lblName = new LabelControl();
            this.nbName = new NameBox();
            this.lblPlaceholders = new LabelControl();
            this.lblExpression = new LabelControl();
            this.pbExpression = new PlaceholdersBox();
            this.btnCancel = new SimpleButton();
            this.mvvmContext = new MVVMContext(this.components);
            ((ISupportInitialize)(this.bsPlaceholders)).BeginInit();
            ((ISupportInitialize)(this.rootPanel)).BeginInit();
            this.rootPanel.SuspendLayout();
            ((ISupportInitialize)(this.teTestInput.Properties)).BeginInit();
            ((ISupportInitialize)(this.nbName.Properties)).BeginInit();
            ((ISupportInitialize)(this.pbExpression.Properties)).BeginInit();
            ((ISupportInitialize)(this.mvvmContext)).BeginInit();
            this.SuspendLayout();
            // 
            // bsPlaceholders
            // 
            this.bsPlaceholders.DataSource = typeof(CustomPlaceholder);
            // 
            // rootPanel
            // 
            this.rootPanel.Columns.AddRange(new TablePanelColumn[] {
                new TablePanelColumn(TablePanelEntityStyle.Relative, 1F),
                new TablePanelColumn(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelColumn(TablePanelEntityStyle.AutoSize, 1F)});
            this.rootPanel.Controls.Add(this.btnCreate);
            this.rootPanel.Controls.Add(this.teTestInput);
            this.rootPanel.Controls.Add(this.lnkDetails);
            this.rootPanel.Controls.Add(this.lbPlaceholders);
            this.rootPanel.Controls.Add(this.lblName);
            this.rootPanel.Controls.Add(this.nbName);
            this.rootPanel.Controls.Add(this.lblPlaceholders);
            this.rootPanel.Controls.Add(this.lblExpression);
            this.rootPanel.Controls.Add(this.pbExpression);
            this.rootPanel.Controls.Add(this.btnCancel);
            this.rootPanel.Dock = DockStyle.Fill;
            this.rootPanel.Location = new Point(20, 0);
            this.rootPanel.Margin = new Padding(0);
            this.rootPanel.MinimumSize = new Size(75, 25);
            this.rootPanel.Name = "rootPanel";
            this.rootPanel.Rows.AddRange(new TablePanelRow[] {
                new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelRow(TablePanelEntityStyle.Relative, 1F),
                new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
                new TablePanelRow(TablePanelEntityStyle.Relative, 7F),
                new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F)});
            this.rootPanel.Size = new Size(438, 516);
            this.rootPanel.TabIndex = 0;
            // 
            // btnCreate
            // 
            this.rootPanel.SetColumn(this.btnCreate, 1);
            this.btnCreate.DialogResult = DialogResult.OK;
            this.btnCreate.Location = new Point(283, 487);
            this.btnCreate.Margin = new Padding(0, 0, 5, 0);
            this.btnCreate.MinimumSize = new Size(75, 28);
            this.btnCreate.Name = "btnCreate";
            this.rootPanel.SetRow(this.btnCreate, 7);
            this.btnCreate.Size = new Size(75, 29);
            this.btnCreate.TabIndex = 5;
            this.btnCreate.Text = "{Create}";
            // 
            // teTestInput
            // 
            this.rootPanel.SetColumn(this.teTestInput, 0);
            this.rootPanel.SetColumnSpan(this.teTestInput, 3);
            this.teTestInput.Dock = DockStyle.Fill;
            this.teTestInput.Location = new Point(0, 110);
            this.teTestInput.Margin = new Padding(0);
            this.teTestInput.Name = "teTestInput";
            this.teTestInput.Properties.Appearance.FontSizeDelta = 2;
            this.teTestInput.Properties.Appearance.FontStyleDelta = FontStyle.Bold;
            this.teTestInput.Properties.Appearance.Options.UseFont = true;
            this.teTestInput.Properties.Appearance.Options.UseTextOptions = true;
            this.teTestInput.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Center;
            this.teTestInput.Properties.Appearance.TextOptions.VAlignment = VertAlignment.Center;
            this.teTestInput.Properties.AutoHeight = false;
            this.teTestInput.Properties.UseMaskAsDisplayFormat = true;
            this.rootPanel.SetRow(this.teTestInput, 4);
            this.teTestInput.Size = new Size(438, 44);
            this.teTestInput.TabIndex = 4;
            this.teTestInput.InvalidValue += new InvalidValueExceptionEventHandler(this.teTestInput_InvalidValue);
            // 
            // lnkDetails
            // 
            this.rootPanel.SetColumn(this.lnkDetails, 0);
            this.lnkDetails.Location = new Point(0, 495);
            this.lnkDetails.Margin = new Padding(0);
            this.lnkDetails.Name = "lnkDetails";
            this.rootPanel.SetRow(this.lnkDetails, 7);
            this.lnkDetails.Size = new Size(55, 13);
            this.lnkDetails.TabIndex = 3;
            this.lnkDetails.Text = "{See more}";
            this.lnkDetails.HyperlinkClick += new HyperlinkClickEventHandler(this.OnHyperLinkDetailsClick);
            // 
            // lbPlaceholders
            // 
            this.rootPanel.SetColumn(this.lbPlaceholders, 0);
            this.rootPanel.SetColumnSpan(this.lbPlaceholders, 3);
            this.lbPlaceholders.Properties.Columns.AddRange(new LookUpColumnInfo[] {
                new MultiColumnListBoxColumnInfo("Placeholder") { FixedWidth = true },
                new MultiColumnListBoxColumnInfo("Name")});
            this.lbPlaceholders.Properties.DataSource = this.bsPlaceholders;
            this.lbPlaceholders.Properties.DisplayMember = "Name";
            this.lbPlaceholders.Properties.ShowHeader = false;
            this.lbPlaceholders.Properties.ShowLines = false;
            this.lbPlaceholders.Properties.DropDownItemHeight = 20;
            this.lbPlaceholders.Dock = DockStyle.Fill;
            this.lbPlaceholders.Location = new Point(0, 182);
            this.lbPlaceholders.Margin = new Padding(0, 0, 0, 20);
            this.lbPlaceholders.Name = "lbPlaceholders";
            this.lbPlaceholders.PrimaryColumnIndex = 0;
            this.rootPanel.SetRow(this.lbPlaceholders, 6);
            this.lbPlaceholders.ShowToolTipForTrimmedText = DefaultBoolean.True;
            this.lbPlaceholders.Size = new Size(438, 285);
            this.lbPlaceholders.TabIndex = 2;
            this.lbPlaceholders.TabStop = false;
            this.lbPlaceholders.TopIndex = 0;
            // 
            // lblName
            // 
            this.rootPanel.SetColumn(this.lblName, 0);
            this.lblName.Location = new Point(0, 10);
            this.lblName.Margin = new Padding(0, 10, 0, 2);
            this.lblName.Name = "lblName";
            this.rootPanel.SetRow(this.lblName, 0);
            this.lblName.Size = new Size(27, 13);
            this.lblName.TabIndex = 1;
            this.lblName.Text = "Name";
            // 
            // nbName
            // 
            this.rootPanel.SetColumn(this.nbName, 0);
            this.rootPanel.SetColumnSpan(this.nbName, 3);
            this.nbName.Location = new Point(0, 25);
            this.nbName.Margin = new Padding(0);
            this.nbName.Name = "nbName";
            this.nbName.Properties.AutoHeight = false;
            this.nbName.Properties.MaxLength = 75;
            this.nbName.Properties.NullValuePrompt = "Enter mask name";
            this.rootPanel.SetRow(this.nbName, 1);
            this.nbName.Size = new Size(438, 28);
            this.nbName.TabIndex = 0;
            // 
            // lblPlaceholders
            // 
            this.rootPanel.SetColumn(this.lblPlaceholders, 0);
            this.rootPanel.SetColumnSpan(this.lblPlaceholders, 3);
            this.lblPlaceholders.Location = new Point(0, 167);
            this.lblPlaceholders.Margin = new Padding(0, 13, 0, 2);
            this.lblPlaceholders.Name = "lblPlaceholders";
            this.rootPanel.SetRow(this.lblPlaceholders, 5);
            this.lblPlaceholders.Size = new Size(379, 13);
            this.lblPlaceholders.TabIndex = 1;
            this.lblPlaceholders.Text = "Click on placeholder/metacharacter in the list below to add it to the expression.";
            // 
            // lblExpression
            // 
            this.rootPanel.SetColumn(this.lblExpression, 0);
            this.lblExpression.Location = new Point(0, 63);
            this.lblExpression.Margin = new Padding(0, 10, 0, 2);
            this.lblExpression.Name = "lblExpression";
            this.rootPanel.SetRow(this.lblExpression, 2);
            this.lblExpression.Size = new Size(52, 13);
            this.lblExpression.TabIndex = 1;
            this.lblExpression.Text = "Expression";
            // 
            // pbExpression
            // 
            this.rootPanel.SetColumn(this.pbExpression, 0);
            this.rootPanel.SetColumnSpan(this.pbExpression, 3);
            this.pbExpression.Dock = DockStyle.Fill;
            this.pbExpression.Location = new Point(0, 78);
            this.pbExpression.Margin = new Padding(0, 0, 0, 4);
            this.pbExpression.Name = "pbExpression";
            this.rootPanel.SetRow(this.pbExpression, 3);
            this.pbExpression.Size = new Size(438, 28);
            this.pbExpression.TabIndex = 0;
            // 
            // btnCancel
            // 
            this.rootPanel.SetColumn(this.btnCancel, 2);
            this.btnCancel.DialogResult = DialogResult.Cancel;
            this.btnCancel.Location = new Point(363, 487);
            this.btnCancel.Margin = new Padding(0);
            this.btnCancel.MinimumSize = new Size(75, 28);
            this.btnCancel.Name = "btnCancel";
            this.rootPanel.SetRow(this.btnCancel, 7);
            this.btnCancel.Size = new Size(75, 29);
            this.btnCancel.TabIndex = 5;
            this.btnCancel.Text = "Cancel";
            // 
            // mvvmContext
            // 
            this.mvvmContext.ContainerControl = this;
            this.mvvmContext.ViewModelType = typeof(CustomMaskSpecifiersEditorViewModel);
            // 
            // CustomMaskSpecifiersEditor
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(478, 536);
            this.Controls.Add(this.rootPanel);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Margin = new Padding(0);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "CustomMaskSpecifiersEditor";
            this.Padding = new Padding(20, 0, 20, 20);
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "{Title}";
            ((ISupportInitialize)(this.bsPlaceholders)).EndInit();
            ((ISupportInitialize)(this.rootPanel)).EndInit();
            this.rootPanel.ResumeLayout(false);
            this.rootPanel.PerformLayout();
            ((ISupportInitialize)(this.teTestInput.Properties)).EndInit();
            ((ISupportInitialize)(this.nbName.Properties)).EndInit();
            ((ISupportInitialize)(this.pbExpression.Properties)).EndInit();
            ((ISupportInitialize)(this.mvvmContext)).EndInit();
            this.ResumeLayout(false);
        }

        TablePanel rootPanel;
        LabelControl lblName;
        LabelControl lblPlaceholders;
        PlaceholdersListBox lbPlaceholders;
        HyperlinkLabelControl lnkDetails;
        BindingSource bsPlaceholders;
        MVVMContext mvvmContext;
        LabelControl lblExpression;
        NameBox nbName;
        PlaceholdersBox pbExpression;
        TextEdit teTestInput;
        SimpleButton btnCreate;
        SimpleButton btnCancel;
    }
}
