namespace DevExpress.XtraEditors.Mask.Design {
    partial class MaskSettingsForm {
        private System.ComponentModel.IContainer components;

        /// <summary>Clean up any resources being used.</summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing) {
            if(disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.rootPanel = new DevExpress.Utils.Layout.TablePanel();
            this.maskManagerTypeEditor = new DevExpress.XtraEditors.Mask.Design.MaskManagerTypeEditor();
            this.standardMaskSpecifiersEditor = new DevExpress.XtraEditors.Mask.Design.StandardMaskSpecifiersEditor();
            this.advancedSettingsEditor = new DevExpress.XtraEditors.Mask.Design.AdvancedSettingsEditor();
            this.btnCancel = new DevExpress.XtraEditors.SimpleButton();
            this.ceShowAdvancedSettings = new DevExpress.XtraEditors.CheckEdit();
            this.mvvmContext = new DevExpress.Utils.MVVM.MVVMContext(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ceShowAdvancedSettings.Properties)).BeginInit();
            this.pnlFrame.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rootPanel)).BeginInit();
            this.rootPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.mvvmContext)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlFrame
            // 
            this.pnlFrame.Controls.Add(this.rootPanel);
            this.pnlFrame.Size = new System.Drawing.Size(847, 351);
            // 
            // closeButton
            // 
            this.closeButton.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.closeButton.Size = new System.Drawing.Size(75, 21);
            this.closeButton.Text = "OK";
            // 
            // productLabel
            // 
            this.productLabel.Visible = false;
            // 
            // ceShowAdvancedSettings
            // 
            this.ceShowAdvancedSettings.AutoSize = true;
            this.ceShowAdvancedSettings.Dock = System.Windows.Forms.DockStyle.Left;
            this.ceShowAdvancedSettings.Size = new System.Drawing.Size(150, 20);
            this.ceShowAdvancedSettings.Text = "Advanced Settings";
            // 
            // btnCancel
            // 
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Size = new System.Drawing.Size(75, 21);
            this.btnCancel.Text = "Cancel";
            // 
            // rootPanel
            // 
            this.rootPanel.Columns.AddRange(new DevExpress.Utils.Layout.TablePanelColumn[] {
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 200F),
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 530F),
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 250F)});
            this.rootPanel.Controls.Add(this.maskManagerTypeEditor);
            this.rootPanel.Controls.Add(this.standardMaskSpecifiersEditor);
            this.rootPanel.Controls.Add(this.advancedSettingsEditor);
            this.rootPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rootPanel.Margin = new System.Windows.Forms.Padding(0);
            this.rootPanel.Name = "rootPanel";
            this.rootPanel.Padding = new System.Windows.Forms.Padding(10, 0, 10, 30);
            this.rootPanel.Rows.AddRange(new DevExpress.Utils.Layout.TablePanelRow[] {
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)});
            this.rootPanel.Size = new System.Drawing.Size(900, 430);
            this.rootPanel.TabIndex = 0;
            this.rootPanel.Paint += new System.Windows.Forms.PaintEventHandler(this.OnRootPanelPaint);
            // 
            // maskManagerTypeEditor
            // 
            this.rootPanel.SetColumn(this.maskManagerTypeEditor, 0);
            this.maskManagerTypeEditor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.maskManagerTypeEditor.Location = new System.Drawing.Point(10, 0);
            this.maskManagerTypeEditor.Name = "maskManagerTypeEditor";
            this.rootPanel.SetRow(this.maskManagerTypeEditor, 0);
            this.maskManagerTypeEditor.Size = new System.Drawing.Size(200, 400);
            // 
            // standardMaskSpecifiersEditor
            // 
            this.rootPanel.SetColumn(this.standardMaskSpecifiersEditor, 1);
            this.standardMaskSpecifiersEditor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.standardMaskSpecifiersEditor.Location = new System.Drawing.Point(210, 0);
            this.standardMaskSpecifiersEditor.Name = "standardMaskSpecifiersEditor";
            this.rootPanel.SetRow(this.standardMaskSpecifiersEditor, 0);
            this.standardMaskSpecifiersEditor.Size = new System.Drawing.Size(530, 400);
            // 
            // advancedSettingsEditor
            // 
            this.rootPanel.SetColumn(this.advancedSettingsEditor, 2);
            this.advancedSettingsEditor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.advancedSettingsEditor.Location = new System.Drawing.Point(740, 0);
            this.advancedSettingsEditor.Name = "advancedSettingsEditor";
            this.rootPanel.SetRow(this.advancedSettingsEditor, 0);
            this.advancedSettingsEditor.Size = new System.Drawing.Size(250, 400);
            // 
            // pnlBottom
            // 
            this.pnlBottom.BorderThickness = 0;
            this.pnlBottom.Controls.Add(this.ceShowAdvancedSettings);
            // 
            // btnsPanel
            // 
            this.btnsPanel.Controls.Add(this.btnCancel);
            // 
            // mvvmContext
            // 
            this.mvvmContext.ContainerControl = this;
            this.mvvmContext.ViewModelType = typeof(DevExpress.XtraEditors.Mask.Design.MaskSettingsViewModel);
            // 
            // MaskSettingsForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1000, 486);
            this.IconOptions.ShowIcon = false;
            this.MinimumSize = new System.Drawing.Size(980, 450);
            this.MaximizeBox = false;
            this.Name = "MaskSettingsForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "{Mask Settings}";
            ((System.ComponentModel.ISupportInitialize)(this.ceShowAdvancedSettings.Properties)).EndInit();
            this.pnlFrame.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.rootPanel)).EndInit();
            this.rootPanel.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.mvvmContext)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        private DevExpress.Utils.Layout.TablePanel rootPanel;
        private MaskManagerTypeEditor maskManagerTypeEditor;
        private StandardMaskSpecifiersEditor standardMaskSpecifiersEditor;
        private AdvancedSettingsEditor advancedSettingsEditor;
        private DevExpress.XtraEditors.SimpleButton btnCancel;
        private DevExpress.XtraEditors.CheckEdit ceShowAdvancedSettings;
        private DevExpress.Utils.MVVM.MVVMContext mvvmContext;
    }
}
