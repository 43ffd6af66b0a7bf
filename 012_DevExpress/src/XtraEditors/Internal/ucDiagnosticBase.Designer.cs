namespace DevExpress.XtraEditors.Internal {
    partial class ucDiagnosticBase {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing) {
            if(disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			this.dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
			this.dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
			this.dataGridView = new System.Windows.Forms.DataGridView();
			this.autoUpdateTimer = new System.Windows.Forms.Timer(this.components);
			this.ceAutoUpdate = new DevExpress.XtraEditors.CheckEdit();
			this.btnReset = new DevExpress.XtraEditors.SimpleButton();
			this.showAllCheck = new DevExpress.XtraEditors.CheckEdit();
			this.btnUpdate = new DevExpress.XtraEditors.SimpleButton();
			((System.ComponentModel.ISupportInitialize)(this.dataGridView)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.ceAutoUpdate.Properties)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.showAllCheck.Properties)).BeginInit();
			this.SuspendLayout();
			// 
			// dataGridView
			// 
			this.dataGridView.AllowUserToDeleteRows = false;
			this.dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLight;
			this.dataGridView.AlternatingRowsDefaultCellStyle = this.dataGridViewCellStyle1;
			this.dataGridView.BackgroundColor = System.Drawing.SystemColors.Window;
			this.dataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None;
			this.dataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.dataGridView.ColumnHeadersVisible = false;
			this.dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			this.dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window;
			this.dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText;
			this.dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(192)))), ((int)(((byte)(192)))));
			this.dataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Blue;
			this.dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
			this.dataGridView.DefaultCellStyle = this.dataGridViewCellStyle2;
			this.dataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dataGridView.Location = new System.Drawing.Point(0, 60);
			this.dataGridView.Name = "dataGridView";
			this.dataGridView.ReadOnly = true;
			this.dataGridView.RowHeadersVisible = false;
			this.dataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.dataGridView.Size = new System.Drawing.Size(298, 524);
			this.dataGridView.TabIndex = 4;
			// 
			// ceAutoUpdate
			// 
			this.ceAutoUpdate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.ceAutoUpdate.Location = new System.Drawing.Point(3, 33);
			this.ceAutoUpdate.Name = "checkEdit1";
			this.ceAutoUpdate.Properties.Caption = "Update Automatically";
			this.ceAutoUpdate.Size = new System.Drawing.Size(190, 19);
			this.ceAutoUpdate.TabIndex = 11;
			this.ceAutoUpdate.CheckedChanged += new System.EventHandler(this.autoUpdate_CheckedChanged);
			// 
			// btnReset
			// 
			this.btnReset.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Right | System.Windows.Forms.AnchorStyles.Top)));
			this.btnReset.Location = new System.Drawing.Point(215, 2);
			this.btnReset.Name = "resetBtn";
			this.btnReset.Size = new System.Drawing.Size(80, 26);
			this.btnReset.TabIndex = 10;
			this.btnReset.Text = "Reset";
			this.btnReset.Click += new System.EventHandler(this.reset_Click);
			// 
			// showAllCheck
			// 
			this.showAllCheck.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.showAllCheck.Location = new System.Drawing.Point(3, 5);
			this.showAllCheck.Name = "showAllCheck";
			this.showAllCheck.Properties.Caption = this.GetShowAllCaption();
			this.showAllCheck.Size = new System.Drawing.Size(169, 19);
			this.showAllCheck.TabIndex = 9;
			this.showAllCheck.CheckedChanged += new System.EventHandler(this.showAllCheck_CheckedChanged);
			// 
			// btnUpdate
			// 
			this.btnUpdate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Right | System.Windows.Forms.AnchorStyles.Top)));
			this.btnUpdate.Location = new System.Drawing.Point(215, 30);
			this.btnUpdate.Name = "btnUpdate";
			this.btnUpdate.Size = new System.Drawing.Size(80, 26);
			this.btnUpdate.TabIndex = 8;
			this.btnUpdate.Text = "Update";
			this.btnUpdate.Click += new System.EventHandler(this.btnUpdate_Click);
			// 
			// ucDiagnonstic
			// 
            this.InitializeAdditionalComponents();
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.ceAutoUpdate);
			this.Controls.Add(this.btnReset);
			this.Controls.Add(this.showAllCheck);
			this.Controls.Add(this.btnUpdate);
			this.Controls.Add(this.dataGridView);
			this.Margin = new System.Windows.Forms.Padding(0);
			this.Name = "ucDiagnonstic";
			this.Padding = new System.Windows.Forms.Padding(0, 60, 0, 0);
			this.Size = GetInitialSize();
			((System.ComponentModel.ISupportInitialize)(this.dataGridView)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.ceAutoUpdate.Properties)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.showAllCheck.Properties)).EndInit();
			this.ResumeLayout(false);

        }
        protected System.Windows.Forms.DataGridView dataGridView;
		private CheckEdit showAllCheck;
		private SimpleButton btnUpdate;
		private SimpleButton btnReset;
		private CheckEdit ceAutoUpdate;
		private System.Windows.Forms.Timer autoUpdateTimer;
		private System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1;
		private System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2;

        #endregion

    }
}
