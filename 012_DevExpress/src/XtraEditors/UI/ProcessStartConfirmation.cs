/*
 * Shows a confirmation prompt before a process starts. A user control lays out an icon, a header,
 * a location, a read-only file name, a message and Yes/No buttons. A fixed dialog form hosts that
 * control. A service registered with SafeProcess turns the dialog's result into a bool. Each text
 * comes from IConfirmationInfo, with a built-in fallback when info or that member is null.
 * WarningArgs selects the warning icon instead of the shield and supplies localized defaults for
 * unset fields.
 */
namespace DevExpress.XtraEditors.UI {
    using DevExpress.Data.Utils;
    using static DevExpress.Data.Utils.SafeProcess;
    using DevExpress.Utils.Layout;
    using DevExpress.Utils.Svg;
    using DevExpress.XtraEditors.Controls;
    using System.ComponentModel;
    using System.Drawing;
    using System.Resources;
    using System.Windows.Forms;

    [ToolboxItem(false), EditorBrowsable(EditorBrowsableState.Never)]
    public class ProcessStartConfirmation : ConfirmationBase {

        /// <summary>
        /// Static, so the SVG is loaded from embedded resources on first access and then shared by
        /// every instance.
        /// </summary>
        static SvgImage shieldCore;

        const string resourcePath = "DevExpress.XtraEditors.Images.SVG.";

        static SvgImage warningCore;

        protected virtual SvgImage Shield => shieldCore ??= DevExpress.Utils.ResourceImageHelperCore.CreateSvgImageFromResources(resourcePath + "SecurityNotice.svg", typeof(ProcessStartConfirmation).Assembly);

        protected virtual SvgImage Warning => warningCore ??= DevExpress.Utils.ResourceImageHelperCore.CreateSvgImageFromResources(resourcePath + "Warning.svg", typeof(MigrationConfirmation).Assembly);

        IContainer components;
        TablePanel container;
        SimpleButton btnYes;
        SimpleButton btnNo;
        PictureEdit peShield;
        TablePanel contentPanel;
        LabelControl lblHeader;
        LabelControl lblLocation;
        LabelControl lblMessage;
        AutoSizeMemo memoFileName;

        /// <summary>
        /// The base class receives the header, location and file name joined by newlines.
        /// </summary>
        protected ProcessStartConfirmation(IConfirmationInfo info)
            : base(string.Concat(info.Header, System.Environment.NewLine, info.Location, System.Environment.NewLine, info.FileName)) {
            InitializeComponent(info);
        }

        /// <summary>
        /// Positive when wrapped text needs more height than the panel was given. Example:
        /// preferred height 250 and actual height 212 give 38, which the form's OnLoad adds to its
        /// client height.
        /// </summary>
        protected internal int GetAutoSizeGrow() {
            return contentPanel.PreferredSize.Height - contentPanel.Height;
        }

        /// <summary>
        /// Modal. The form is disposed when it closes. The Yes and No buttons end the dialog with
        /// their own DialogResult.
        /// </summary>
        public static DialogResult ShowDialog(IWin32Window owner, IConfirmationInfo info) {
            using (var form = new ProcessStartConfirmationForm(info)) {
                return form.ShowDialog(owner);
            }
        }

        /// <summary>
        /// Same as ShowDialog. A WarningArgs makes the picture show the warning icon.
        /// </summary>
        public static DialogResult ShowWarning(IWin32Window owner, WarningArgs args) {
            using (var form = new ProcessStartConfirmationForm(args)) {
                return form.ShowDialog(owner);
            }
        }

        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// BeginInit and SuspendLayout are paired with EndInit and ResumeLayout at the end, so
        /// layout runs once after every property is set.
        /// </summary>
        void InitializeComponent(IConfirmationInfo info) {
            this.components = new System.ComponentModel.Container();
            this.container = new DevExpress.Utils.Layout.TablePanel();
            this.contentPanel = new DevExpress.Utils.Layout.TablePanel();
            this.lblHeader = new DevExpress.XtraEditors.LabelControl();
            this.lblLocation = new DevExpress.XtraEditors.LabelControl();
            this.memoFileName = new AutoSizeMemo();
            this.lblMessage = new DevExpress.XtraEditors.LabelControl();
            this.peShield = new DevExpress.XtraEditors.PictureEdit();
            this.btnYes = new DevExpress.XtraEditors.SimpleButton();
            this.btnNo = new DevExpress.XtraEditors.SimpleButton();
            ((System.ComponentModel.ISupportInitialize)(this.container)).BeginInit();
            this.container.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.contentPanel)).BeginInit();
            this.contentPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.memoFileName.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.peShield.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // container
            // 
            this.container.Columns.AddRange(new DevExpress.Utils.Layout.TablePanelColumn[] {
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F),
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F)});
            this.container.Controls.Add(this.contentPanel);
            this.container.Controls.Add(this.peShield);
            this.container.Controls.Add(this.btnYes);
            this.container.Controls.Add(this.btnNo);
            this.container.Dock = System.Windows.Forms.DockStyle.Fill;
            this.container.Location = new System.Drawing.Point(0, 0);
            this.container.Margin = new System.Windows.Forms.Padding(0);
            this.container.Name = "container";
            this.container.Rows.AddRange(new DevExpress.Utils.Layout.TablePanelRow[] {
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F)});
            this.container.Size = new System.Drawing.Size(540, 260);
            this.container.TabIndex = 0;
            // 
            // contentPanel
            // 
            this.container.SetColumn(this.contentPanel, 1);
            this.contentPanel.Columns.AddRange(new DevExpress.Utils.Layout.TablePanelColumn[] {
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)});
            this.container.SetColumnSpan(this.contentPanel, 3);
            this.contentPanel.Controls.Add(this.lblHeader);
            this.contentPanel.Controls.Add(this.lblLocation);
            this.contentPanel.Controls.Add(this.memoFileName);
            this.contentPanel.Controls.Add(this.lblMessage);
            this.contentPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.contentPanel.Location = new System.Drawing.Point(144, 0);
            this.contentPanel.Margin = new System.Windows.Forms.Padding(24, 0, 32, 0);
            this.contentPanel.Name = "contentPanel";
            this.container.SetRow(this.contentPanel, 0);
            this.contentPanel.Rows.AddRange(new DevExpress.Utils.Layout.TablePanelRow[] {
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26F)});
            this.container.SetRowSpan(this.contentPanel, 2);
            this.contentPanel.Size = new System.Drawing.Size(364, 212);
            this.contentPanel.TabIndex = 3;
            // 
            // lblHeader
            // 
            this.lblHeader.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold;
            this.lblHeader.Appearance.Options.UseFont = true;
            this.lblHeader.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical;
            this.contentPanel.SetColumn(this.lblHeader, 0);
            this.lblHeader.Location = new System.Drawing.Point(0, 24);
            this.lblHeader.Margin = new System.Windows.Forms.Padding(0, 24, 0, 20);
            this.lblHeader.Name = "lblHeader";
            this.contentPanel.SetRow(this.lblHeader, 0);
            this.lblHeader.Size = new System.Drawing.Size(364, 13);
            this.lblHeader.TabIndex = 0;
            this.lblHeader.Text = info?.Header ?? "A potential security concern has been identified.";
            // 
            // lblLocation
            // 
            this.lblLocation.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold;
            this.lblLocation.Appearance.Options.UseFont = true;
            this.lblLocation.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical;
            this.contentPanel.SetColumn(this.lblLocation, 0);
            this.lblLocation.Location = new System.Drawing.Point(0, 60);
            this.lblLocation.Margin = new System.Windows.Forms.Padding(0, 0, 0, 0);
            this.lblLocation.Name = "lblLocation";
            this.contentPanel.SetRow(this.lblLocation, 1);
            this.lblLocation.Size = new System.Drawing.Size(364, 13);
            this.lblLocation.TabIndex = 1;
            this.lblLocation.Text = info?.Location ?? "This location can be unsafe:";
            // 
            // memoFileName
            // 
            this.contentPanel.SetColumn(this.memoFileName, 0);
            this.memoFileName.EditValue = info?.FileName;
            this.memoFileName.Dock = System.Windows.Forms.DockStyle.Top;
            this.memoFileName.Location = new System.Drawing.Point(0, 77);
            this.memoFileName.Margin = new System.Windows.Forms.Padding(0);
            this.memoFileName.Name = "memoFileName";
            this.memoFileName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.memoFileName.Properties.ReadOnly = true;
            this.memoFileName.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None;
            this.contentPanel.SetRow(this.memoFileName, 2);
            this.memoFileName.Size = new System.Drawing.Size(364, 16);
            this.memoFileName.TabIndex = 2;
            // 
            // lblMessage
            // 
            this.lblMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical;
            this.contentPanel.SetColumn(this.lblMessage, 0);
            this.lblMessage.Location = new System.Drawing.Point(0, 117);
            this.lblMessage.Margin = new System.Windows.Forms.Padding(0, 20, 0, 0);
            this.lblMessage.Name = "lblMessage";
            this.contentPanel.SetRow(this.lblMessage, 3);
            this.lblMessage.Size = new System.Drawing.Size(364, 52);
            this.lblMessage.TabIndex = 3;
            this.lblMessage.Text = info?.Message ?? "Hyperlinks can be harmful to your computer and data. To protect your computer, click only those hyperlinks from trusted sources.\r\n\r\nDo you want to continue?";
            // 
            // peShield
            // 
            this.container.SetColumn(this.peShield, 0);
            this.peShield.EditValue = info is WarningArgs ? Warning : Shield;
            this.peShield.Location = new System.Drawing.Point(24, 24);
            this.peShield.Margin = new System.Windows.Forms.Padding(24, 24, 0, 32);
            this.peShield.MinimumSize = new System.Drawing.Size(96, 96);
            this.peShield.Name = "peShield";
            this.peShield.Properties.Appearance.BackColor = System.Drawing.Color.Transparent;
            this.peShield.Properties.Appearance.Options.UseBackColor = true;
            this.peShield.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.peShield.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom;
            this.peShield.Properties.SvgImageSize = new System.Drawing.Size(128, 128);
            this.container.SetRow(this.peShield, 0);
            this.peShield.Size = new System.Drawing.Size(96, 96);
            this.peShield.TabIndex = 2;
            // 
            // btnYes
            // 
            this.btnYes.AutoSize = true;
            this.container.SetColumn(this.btnYes, 2);
            this.btnYes.DialogResult = System.Windows.Forms.DialogResult.Yes;
            this.btnYes.Location = new System.Drawing.Point(380, 224);
            this.btnYes.Margin = new System.Windows.Forms.Padding(12, 12, 4, 12);
            this.btnYes.MinimumSize = new System.Drawing.Size(70, 24);
            this.btnYes.Name = "btnYes";
            this.container.SetRow(this.btnYes, 2);
            this.btnYes.Size = new System.Drawing.Size(70, 24);
            this.btnYes.TabIndex = 1;
            this.btnYes.Text = Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxYesButtonText);
            // 
            // btnNo
            // 
            this.btnNo.AutoSize = true;
            this.container.SetColumn(this.btnNo, 3);
            this.btnNo.DialogResult = System.Windows.Forms.DialogResult.No;
            this.btnNo.Location = new System.Drawing.Point(458, 224);
            this.btnNo.Margin = new System.Windows.Forms.Padding(4, 12, 12, 12);
            this.btnNo.MinimumSize = new System.Drawing.Size(70, 24);
            this.btnNo.Name = "btnNo";
            this.container.SetRow(this.btnNo, 2);
            this.btnNo.Size = new System.Drawing.Size(70, 24);
            this.btnNo.TabIndex = 0;
            this.btnNo.Text = Localizer.Active.GetLocalizedString(StringId.XtraMessageBoxNoButtonText);
            // 
            // ProcessStartConfirmation
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.container);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "ProcessStartConfirmation";
            this.Size = new System.Drawing.Size(540, 260);
            ((System.ComponentModel.ISupportInitialize)(this.container)).EndInit();
            this.container.ResumeLayout(false);
            this.container.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.contentPanel)).EndInit();
            this.contentPanel.ResumeLayout(false);
            this.contentPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.memoFileName.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.peShield.Properties)).EndInit();
            this.ResumeLayout(false);
        }

        [ToolboxItem(false), EditorBrowsableAttribute(EditorBrowsableState.Never)]
        protected class ProcessStartConfirmationForm : ConfirmationFormBase {
            private ProcessStartConfirmation confirmation;

            /// <summary>
            /// Wraps a new confirmation control docked to fill the form, with a fixed 540x260
            /// client area that OnLoad then grows.
            /// </summary>
            public ProcessStartConfirmationForm(IConfirmationInfo info) {
                confirmation = new ProcessStartConfirmation(info);

                SuspendLayout();

                this.confirmation.Dock = System.Windows.Forms.DockStyle.Fill;
                this.confirmation.Location = new System.Drawing.Point(0, 0);
                this.confirmation.Margin = new System.Windows.Forms.Padding(0);
                this.confirmation.TabIndex = 0;

                AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
                AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
                ClientSize = new System.Drawing.Size(540, 260);
                Controls.Add(confirmation);
                FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
                Text = info?.Title ?? "Security Notice";
                ShowIcon = false;
                KeyPreview = true;
                MaximizeBox = false;
                MinimizeBox = false;
                ShowInTaskbar = false;
                StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;

                ResumeLayout(false);
            }

            protected override void OnLoad(System.EventArgs e) {
                base.OnLoad(e);
                // Runs after base.OnLoad, once the content panel has been laid out, so its
                // preferred height is known.
                ClientSize = new Size(ClientSize.Width, ClientSize.Height + confirmation.GetAutoSizeGrow());
            }
        }
    }

    [EditorBrowsable(EditorBrowsableState.Never)]
    internal sealed class ProcessStartConfirmationService : IConfirmationService {

        /// <summary>
        /// The private constructor makes this the only instance that Register hands to SafeProcess.
        /// </summary>
        static readonly IConfirmationService Instance = new ProcessStartConfirmationService();

        internal static void Register() => SafeProcess.RegisterConfirmationService(Instance);

        ProcessStartConfirmationService() { }
        /// <summary>
        /// Yes gives true. No, or closing the dialog any other way, gives false, so null is never
        /// returned.
        /// </summary>
        bool? IConfirmationService.Confirm(IConfirmationInfo info) => ProcessStartConfirmation.ShowDialog(ConfirmationBase.GuessOwner(), info) == DialogResult.Yes;
    }

    [EditorBrowsable(EditorBrowsableState.Never)]
    public class WarningArgs : IConfirmationInfo {
        public string Title { get; set; }
        public string FileName { get; set; }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public string Header { get; set; }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public string Location { get; set; }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public string Message { get; set; }

        /// <summary>
        /// Null properties fall back to localized strings, so unset fields reach the dialog as
        /// localized text. FileName has no fallback.
        /// </summary>
        string IConfirmationInfo.Title => Title ?? ProcessStartConfirmationLocalizer.GetString(ProcessStartConfirmationStringId.TitleSecurityNotice);
        string IConfirmationInfo.Header => Header ?? ProcessStartConfirmationLocalizer.GetString(ProcessStartConfirmationStringId.Caption_SecurityConcern);
        string IConfirmationInfo.Location => Location ?? ProcessStartConfirmationLocalizer.GetString(ProcessStartConfirmationStringId.Caption_ThisLocationCanBeUnsafe);
        string IConfirmationInfo.Message => Message ?? ProcessStartConfirmationLocalizer.GetString(ProcessStartConfirmationStringId.Text_HyperlinksCanBeHarmful);
    }
}
