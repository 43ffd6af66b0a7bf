/*
 * Builds a migration warning control with an icon, a bold header, an elements label, a read-only
 * memo, an HTML message with clickable links, and Yes/No buttons. ShowDialog wraps it in
 * MigrationConfirmationForm, which grows on load to fit the auto-sized content, and returns the
 * clicked button's DialogResult.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.Utils.Layout;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.UI {
	[ToolboxItem(false)]
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class MigrationConfirmation : ConfirmationBase {
		private static SvgImage warningCore;
		private const string resourcePath = "DevExpress.XtraEditors.Images.SVG.";

		private IContainer components;
		private TablePanel container;
		private SimpleButton btnConfirm;
		private SimpleButton btnCancel;
		private PictureEdit peWarning;
		private TablePanel contentPanel;
		private LabelControl lblHeader;
		private LabelControl lblElements;
		private LabelControl lblMessage;
		private AutoSizeMemo memoContent;

		protected MigrationConfirmation(MigrationConfirmationArgs args)
			: base(args.Header + Environment.NewLine + args.Elements + Environment.NewLine + args.Content) {
			InitializeComponent(args);
		}

		protected virtual SvgImage Warning {
			get {
				// Loaded from the assembly's resources on first access and then shared by all
				// instances.
				if(warningCore == null)
					warningCore = ResourceImageHelperCore.CreateSvgImageFromResources(resourcePath + "Warning.svg", typeof(MigrationConfirmation).Assembly);
				return warningCore;
			}
		}

		protected virtual void OnHyperlinkClick(object sender, HyperlinkClickEventArgs e) {
			SafeProcess.Start(e.Link, null, null);
		}
		protected internal int GetAutoSizeGrow() {
			// Negative when the content needs less height; for preferred 240 against actual 212 it
			// returns 28.
			return contentPanel.PreferredSize.Height - contentPanel.Height;
		}

		public static DialogResult ShowDialog(IWin32Window owner, MigrationConfirmationArgs args) {
			// Null args are replaced with empty ones so every text falls back to its default.
			using(var form = new MigrationConfirmationForm(args ?? new MigrationConfirmationArgs()))
				return form.ShowDialog(owner);
		}

		protected override void Dispose(bool disposing) {
			if(disposing && (components != null))
				components.Dispose();
			base.Dispose(disposing);
		}

		/// <summary>
		/// Lays out a four-column, three-row table: the icon in column 0, the content panel
		/// spanning columns 1–3 and rows 0–1, and the buttons in row 2, columns 2 and 3. The memo
		/// is clamped between 52 and 104 pixels, and null texts fall back to built-in defaults.
		/// </summary>
		private void InitializeComponent(MigrationConfirmationArgs args) {
			components = new Container();
			container = new TablePanel();
			contentPanel = new TablePanel();
			lblHeader = new LabelControl();
			lblElements = new LabelControl();
			memoContent = new AutoSizeMemo();
			lblMessage = new LabelControl();
			peWarning = new PictureEdit();
			btnConfirm = new SimpleButton();
			btnCancel = new SimpleButton();
			((ISupportInitialize)container).BeginInit();
			container.SuspendLayout();
			((ISupportInitialize)contentPanel).BeginInit();
			contentPanel.SuspendLayout();
			((ISupportInitialize)memoContent.Properties).BeginInit();
			((ISupportInitialize)peWarning.Properties).BeginInit();
			SuspendLayout();
			container.Columns.AddRange(new TablePanelColumn[] {
			new TablePanelColumn(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelColumn(TablePanelEntityStyle.Relative, 1F),
			new TablePanelColumn(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelColumn(TablePanelEntityStyle.AutoSize, 1F)});
			container.Controls.Add(contentPanel);
			container.Controls.Add(peWarning);
			container.Controls.Add(btnConfirm);
			container.Controls.Add(btnCancel);
			container.Dock = DockStyle.Fill;
			container.Location = new Point(0, 0);
			container.Margin = new Padding(0);
			container.Name = "container";
			container.Rows.AddRange(new TablePanelRow[] {
			new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelRow(TablePanelEntityStyle.Relative, 1F),
			new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F)});
			container.Size = new Size(540, 260);
			container.TabIndex = 0;
			container.SetColumn(contentPanel, 1);
			contentPanel.Columns.AddRange(new TablePanelColumn[] {
			new TablePanelColumn(TablePanelEntityStyle.Relative, 1F)});
			container.SetColumnSpan(contentPanel, 3);
			contentPanel.Controls.Add(lblHeader);
			contentPanel.Controls.Add(lblElements);
			contentPanel.Controls.Add(memoContent);
			contentPanel.Controls.Add(lblMessage);
			contentPanel.Dock = DockStyle.Fill;
			contentPanel.Location = new Point(112, 0);
			contentPanel.Margin = new Padding(24, 0, 32, 0);
			contentPanel.Name = "contentPanel";
			container.SetRow(contentPanel, 0);
			contentPanel.Rows.AddRange(new TablePanelRow[] {
			new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelRow(TablePanelEntityStyle.AutoSize, 1F),
			new TablePanelRow(TablePanelEntityStyle.Relative, 1F),
			new TablePanelRow(TablePanelEntityStyle.Absolute, 26F)});
			container.SetRowSpan(contentPanel, 2);
			contentPanel.Size = new Size(364, 212);
			contentPanel.TabIndex = 3;
			lblHeader.Appearance.FontStyleDelta = FontStyle.Bold;
			lblHeader.Appearance.Options.UseFont = true;
			lblHeader.AutoSizeMode = LabelAutoSizeMode.Vertical;
			contentPanel.SetColumn(lblHeader, 0);
			lblHeader.Location = new Point(0, 24);
			lblHeader.Margin = new Padding(0, 24, 0, 12);
			lblHeader.Name = "lblHeader";
			contentPanel.SetRow(lblHeader, 0);
			lblHeader.Size = new Size(364, 13);
			lblHeader.TabIndex = 0;
			lblHeader.Text = args?.Header ?? "A potential migration concern has been identified.";
			lblElements.Appearance.Options.UseFont = true;
			lblElements.AutoSizeMode = LabelAutoSizeMode.Vertical;
			contentPanel.SetColumn(lblElements, 0);
			lblElements.Location = new Point(0, 52);
			lblElements.Margin = new Padding(0);
			lblElements.Name = "lblElements";
			contentPanel.SetRow(lblElements, 1);
			lblElements.Size = new Size(364, 13);
			lblElements.TabIndex = 1;
			lblElements.Text = args?.Elements ?? "These elements should be converted manually:";
			contentPanel.SetColumn(memoContent, 0);
			memoContent.EditValue = args?.Content;
			memoContent.Dock = DockStyle.Top;
			memoContent.Location = new Point(0, 69);
			memoContent.Margin = new Padding(0);
			memoContent.MinHeight = 52;
			memoContent.MaxHeight = 104;
			memoContent.Name = "memoContent";
			memoContent.Properties.BorderStyle = args.ShowBorders ? BorderStyles.Default : BorderStyles.NoBorder;
			memoContent.Properties.ReadOnly = true;
			memoContent.Properties.ScrollBars = args.ShowScroll ? ScrollBars.Vertical : ScrollBars.None;
			contentPanel.SetRow(memoContent, 2);
			memoContent.Size = new Size(364, 16);
			memoContent.TabIndex = 2;
			lblMessage.AllowHtmlString = true;
			lblMessage.AutoSizeMode = LabelAutoSizeMode.Vertical;
			contentPanel.SetColumn(lblMessage, 0);
			lblMessage.HyperlinkClick += OnHyperlinkClick;
			lblMessage.Location = new Point(0, 109);
			lblMessage.Margin = new Padding(0, 16, 0, 0);
			lblMessage.Name = "lblMessage";
			contentPanel.SetRow(lblMessage, 3);
			lblMessage.Size = new Size(364, 52);
			lblMessage.TabIndex = 3;
			lblMessage.Text = args?.Message ?? "Do not break the migration process to avoid unexpected exceptions in your application. You will not be able to automatically revert the migration result.\r\n\r\nDo you want to migrate?";
			container.SetColumn(peWarning, 0);
			peWarning.EditValue = Warning;
			peWarning.Location = new Point(24, 24);
			peWarning.Margin = new Padding(24, 24, 0, 32);
			peWarning.MinimumSize = new Size(64, 64);
			peWarning.Name = "peWarning";
			peWarning.Properties.Appearance.BackColor = Color.Transparent;
			peWarning.Properties.Appearance.Options.UseBackColor = true;
			peWarning.Properties.BorderStyle = BorderStyles.NoBorder;
			peWarning.Properties.SizeMode = PictureSizeMode.Zoom;
			peWarning.Properties.SvgImageSize = new Size(64, 64);
			container.SetRow(peWarning, 0);
			peWarning.Size = new Size(64, 64);
			peWarning.TabIndex = 2;
			btnConfirm.AutoSize = true;
			container.SetColumn(btnConfirm, 2);
			btnConfirm.DialogResult = DialogResult.Yes;
			btnConfirm.Location = new Point(380, 224);
			btnConfirm.Margin = new Padding(12, 12, 4, 12);
			btnConfirm.MinimumSize = new Size(70, 24);
			btnConfirm.Name = "btnConfirm";
			container.SetRow(btnConfirm, 2);
			btnConfirm.Size = new Size(70, 24);
			btnConfirm.TabIndex = 1;
			btnConfirm.Text = args?.ConfirmButtonText ?? Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxYesButtonText);
			btnCancel.AutoSize = true;
			container.SetColumn(btnCancel, 3);
			btnCancel.DialogResult = DialogResult.No;
			btnCancel.Location = new Point(458, 224);
			btnCancel.Margin = new Padding(4, 12, 12, 12);
			btnCancel.MinimumSize = new Size(70, 24);
			btnCancel.Name = "btnCancel";
			container.SetRow(btnCancel, 2);
			btnCancel.Size = new Size(70, 24);
			btnCancel.TabIndex = 0;
			btnCancel.Text = Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxCancelButtonText);
			AutoScaleDimensions = new SizeF(6F, 13F);
			AutoScaleMode = AutoScaleMode.Font;
			Controls.Add(container);
			Margin = new Padding(0);
			Name = "MigrationConfirmation";
			Size = new Size(540, 260);
			((ISupportInitialize)container).EndInit();
			container.ResumeLayout(false);
			container.PerformLayout();
			((ISupportInitialize)contentPanel).EndInit();
			contentPanel.ResumeLayout(false);
			contentPanel.PerformLayout();
			((ISupportInitialize)memoContent.Properties).EndInit();
			((ISupportInitialize)peWarning.Properties).EndInit();
			ResumeLayout(false);
		}
		[ToolboxItem(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected class MigrationConfirmationForm : ConfirmationFormBase {
			private MigrationConfirmation confirmation;

			public MigrationConfirmationForm(MigrationConfirmationArgs args) {
				confirmation = new MigrationConfirmation(args);
				SuspendLayout();
				confirmation.Dock = DockStyle.Fill;
				confirmation.Location = new Point(0, 0);
				confirmation.Margin = new Padding(0);
				confirmation.TabIndex = 0;
				AutoScaleDimensions = new SizeF(6F, 13F);
				AutoScaleMode = AutoScaleMode.Font;
				ClientSize = new Size(540, 260);
				Controls.Add(confirmation);
				FormBorderStyle = FormBorderStyle.FixedDialog;
				ShowIcon = false;
				KeyPreview = true;
				MaximizeBox = false;
				MinimizeBox = false;
				ShowInTaskbar = false;
				StartPosition = FormStartPosition.CenterParent;
				Text = args?.Title ?? "Confirm Migration";
				ResumeLayout(false);
			}

			protected override void OnLoad(EventArgs e) {
				base.OnLoad(e);
				// Adds the content's growth to the base 260-pixel height, so a growth of 28 gives
				// 288.
				ClientSize = new Size(ClientSize.Width, ClientSize.Height + confirmation.GetAutoSizeGrow());
			}
		}
	}
}
