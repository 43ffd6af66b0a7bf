/*
 * TokenTemplate puts a "Values" label and a token editor in the first row of an auto-sized
 * three-column table. The More and Fewer buttons sit in the rows below. The token editor splits
 * input on commas and keeps the entries as a list, filters its popup by "contains", and buffers
 * value-change events by 250 ms. A TokenAutoSizeHelper, given the editor, label and both buttons,
 * supplies the height the host sees.
 */
namespace DevExpress.XtraEditors.Filtering.Templates.Lookup {
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils;
    using DevExpress.Utils.Controls;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Filtering.Controls;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Utils.Drawing;

    [ToolboxItem(false)]
    [Browsable(false)]
    public class TokenTemplate : XtraUserControl, IXtraResizableControl
    {
        private readonly TokenAutoSizeHelper helper;
        private IContainer components;
        private TableLayoutPanel tableLayoutPanel;
        private LabelControl Part_ValuesLabel;
        private TokenEdit Part_Values;
        private SimpleButton Part_MoreButton;
        private SimpleButton Part_FewerButton;
        public TokenTemplate()
        {
            this.InitializeComponent();
            // Built after InitializeComponent because it needs the four parts that are created
            // there.
            this.helper = new TokenAutoSizeHelper(Part_Values, Part_ValuesLabel, Part_MoreButton, Part_FewerButton);
        }
        Size IXtraResizableControl.MinSize
        {
            // Width comes from MinimumSize (210); the height matches MaxSize, so the host keeps
            // the height fixed.
            get { return new System.Drawing.Size(MinimumSize.Width, this.helper.GetBestHeight(this, base.Padding.Vertical)); }
        }
        Size IXtraResizableControl.MaxSize
        {
            get { return new System.Drawing.Size(0, this.helper.GetBestHeight(this, base.Padding.Vertical)); }
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// The label's column sizes to its text, while the token editor spans the two percentage
        /// columns. Each button starts in column 0 and spans two columns.
        /// </summary>
        private void InitializeComponent()
        {
            this.tableLayoutPanel = new TableLayoutPanel();
            this.Part_ValuesLabel = new LabelControl();
            this.Part_Values = new TokenEdit();
            this.Part_FewerButton = new SimpleButton();
            this.Part_MoreButton = new SimpleButton();
            this.tableLayoutPanel.SuspendLayout();
            ((ISupportInitialize)this.Part_Values.Properties).BeginInit();
            this.SuspendLayout();

            this.tableLayoutPanel.AutoSize = true;
            this.tableLayoutPanel.ColumnCount = 3;
            this.tableLayoutPanel.ColumnStyles.Add(new ColumnStyle());
            this.tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 22.5F));
            this.tableLayoutPanel.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 77.5F));
            this.tableLayoutPanel.Controls.Add(this.Part_ValuesLabel, 0, 0);
            this.tableLayoutPanel.Controls.Add(this.Part_Values, 1, 0);
            this.tableLayoutPanel.Controls.Add(this.Part_FewerButton, 0, 2);
            this.tableLayoutPanel.Controls.Add(this.Part_MoreButton, 0, 1);
            this.tableLayoutPanel.Dock = DockStyle.Fill;
            this.tableLayoutPanel.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanel.Name = "tableLayoutPanel";
            this.tableLayoutPanel.RowCount = 3;
            this.tableLayoutPanel.RowStyles.Add(new RowStyle());
            this.tableLayoutPanel.RowStyles.Add(new RowStyle());
            this.tableLayoutPanel.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
            this.tableLayoutPanel.Size = new System.Drawing.Size(220, 46);
            this.tableLayoutPanel.TabIndex = 2;

            this.Part_ValuesLabel.AutoSizeMode = LabelAutoSizeMode.Horizontal;
            this.Part_ValuesLabel.Dock = DockStyle.Fill;
            this.Part_ValuesLabel.Location = new System.Drawing.Point(0, 0);
            this.Part_ValuesLabel.Margin = new System.Windows.Forms.Padding(0, 0, 2, 2);
            this.Part_ValuesLabel.Name = "Part_ValuesLabel";
            this.Part_ValuesLabel.Size = new System.Drawing.Size(31, 20);
            this.Part_ValuesLabel.TabIndex = 3;
            this.Part_ValuesLabel.Text = "Values";

            this.tableLayoutPanel.SetColumnSpan(this.Part_Values, 2);
            this.Part_Values.Dock = DockStyle.Fill;
            this.Part_Values.Location = new System.Drawing.Point(35, 0);
            this.Part_Values.Margin = new System.Windows.Forms.Padding(2, 0, 0, 2);
            this.Part_Values.Name = "Part_Values";
            this.Part_Values.Properties.EditMode = TokenEditMode.TokenList;
            this.Part_Values.Properties.EditValueChangedDelay = 250;
            this.Part_Values.Properties.EditValueChangedFiringMode = EditValueChangedFiringMode.Buffered;
            this.Part_Values.Properties.EditValueType = TokenEditValueType.List;
            this.Part_Values.Properties.PopupFilterMode = TokenEditPopupFilterMode.Contains;
            this.Part_Values.Properties.Separators.AddRange(new string[] { "," });
            this.Part_Values.Size = new System.Drawing.Size(185, 20);
            this.Part_Values.TabIndex = 4;

            this.Part_FewerButton.AutoSize = true;
            this.tableLayoutPanel.SetColumnSpan(this.Part_FewerButton, 2);
            this.Part_FewerButton.Dock = DockStyle.Fill;
            this.Part_FewerButton.Location = new System.Drawing.Point(0, 48);
            this.Part_FewerButton.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.Part_FewerButton.Name = "Part_FewerButton";
            this.Part_FewerButton.Size = new System.Drawing.Size(75, 18);
            this.Part_FewerButton.TabIndex = 2;
            this.Part_FewerButton.Text = "Fewer...";

            this.Part_MoreButton.AutoSize = true;
            this.tableLayoutPanel.SetColumnSpan(this.Part_MoreButton, 2);
            this.Part_MoreButton.Dock = DockStyle.Fill;
            this.Part_MoreButton.Location = new System.Drawing.Point(0, 24);
            this.Part_MoreButton.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.Part_MoreButton.Name = "Part_MoreButton";
            this.Part_MoreButton.Size = new System.Drawing.Size(75, 22);
            this.Part_MoreButton.TabIndex = 1;
            this.Part_MoreButton.Text = "More...";

            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.tableLayoutPanel);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.MinimumSize = new System.Drawing.Size(210, 0);
            this.Name = "TokenTemplate";
            this.Size = new System.Drawing.Size(220, 46);
            this.tableLayoutPanel.ResumeLayout(false);
            this.tableLayoutPanel.PerformLayout();
            ((ISupportInitialize)this.Part_Values.Properties).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
