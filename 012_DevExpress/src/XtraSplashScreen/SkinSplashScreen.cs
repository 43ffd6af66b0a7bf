/*
 * Shows a skinned splash screen. It fills the title, subtitle, footer, loading text and an
 * optional logo from the application info at construction, and ProcessCommand can change them
 * later. Colors, padding and the progress bar height come from the splash form element of the
 * target skin, and are read again whenever the look-and-feel style changes. The form draws only
 * its own thin border. The nested picture-edit types link up so the logo editor's view info takes
 * its SVG palette from that same splash form skin element.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Layout;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    public class SkinSplashScreen : SplashScreen
    {
        private IContainer components;
        protected TablePanel topTablePanel;
        protected LabelControl titleLabelControl;
        protected LabelControl subTitleLabelControl;
        protected LabelControl loadingLabelControl;
        protected MarqueeProgressBarControl marqueeProgressBarControl;
        protected PanelControl bottomPanelControl;
        protected SkinSplashPictureEdit pictureEdit;
        protected LabelControl footerLabelControl;
        protected TablePanel footerTablePanel;

        /// <summary>
        /// InitializeComponent must run first, because the text properties below write straight
        /// into its labels. The direct call to the visibility handler syncs the logo with its
        /// current EditValue, which the change event alone would not do.
        /// </summary>
        public SkinSplashScreen()
        {
            InitializeComponent();

            Title = SplashScreenApplicationInfo.Title;
            Subtitle = SplashScreenApplicationInfo.Version; 
            Footer = SplashScreenApplicationInfo.Copyright + Environment.NewLine + SplashScreenApplicationInfo.AllRightsReserved;

            pictureEdit_EditValueChanged(null, null);

            UpdateLookAndFeel();
            CheckRightToLeft();
        }

        /// <summary>
        /// Copies the right-to-left mode and layout that WindowsFormsSettings reports for this
        /// form.
        /// </summary>
        protected virtual void CheckRightToLeft()
        {
            RightToLeft = WindowsFormsSettings.GetRightToLeft(this);
            RightToLeftLayout = WindowsFormsSettings.GetIsRightToLeftLayout(this);
        }

        /// <summary>
        /// Points each child's look and feel at the form's target look and feel. If the skin has no
        /// splash form element, the rest is skipped and the controls keep their colors.
        /// </summary>
        void UpdateLookAndFeel()
        {
            pictureEdit.LookAndFeel.ParentLookAndFeel = TargetLookAndFeel;
            bottomPanelControl.LookAndFeel.ParentLookAndFeel = TargetLookAndFeel;
            footerLabelControl.LookAndFeel.ParentLookAndFeel = TargetLookAndFeel;
            marqueeProgressBarControl.LookAndFeel.ParentLookAndFeel = TargetLookAndFeel;
            loadingLabelControl.LookAndFeel.ParentLookAndFeel = TargetLookAndFeel;
            if (SplashFormSkinElement != null)
            {
                // Margins and the progress bar height are read inside this scope so they scale
                // with the form's horizontal DPI factor. The 16 px fallback becomes 24 at 150%.
                using (SafeForcedSkinElementDpiChange.Create(SplashFormSkinElement, this.ScaleDPI.ScaleFactorHorz, false))
                {
                    Padding = SplashFormSkinElement.ContentMargins.ToPadding();
                    marqueeProgressBarControl.Height = SplashFormSkinElement.Properties.GetRoundScaledInteger(EditorsSkins.OptSplashScreenProgressBarHeight, this.IsHandleCreated ? this.ScaleDPI.ScaleHorizontal(16) : ScaleUtils.ScaleValue(16, false), this.ScaleDPI.ScaleFactorHorz);
                }
                footerLabelControl.ForeColor = SplashFormSkinElement.GetForeColor(ObjectState.Normal, false);
                loadingLabelControl.ForeColor = SplashFormSkinElement.GetForeColor(ObjectState.Normal, false);

                topTablePanel.BackColor = SplashFormSkinElement.Properties.GetColor(EditorsSkins.OptSplashScreenTopPanelBackColor, topTablePanel.BackColor);
                // The footer panel, logo and footer text all take the bottom panel's background
                // color.
                footerTablePanel.BackColor = pictureEdit.BackColor = footerLabelControl.BackColor = bottomPanelControl.BackColor;

                titleLabelControl.ForeColor = SplashFormSkinElement.Properties.GetColor(EditorsSkins.OptSplashScreenTitleForeColor, titleLabelControl.ForeColor);
                subTitleLabelControl.ForeColor = SplashFormSkinElement.Properties.GetColor(EditorsSkins.OptSplashScreenSubtitleForeColor, subTitleLabelControl.ForeColor);

            }
        }

        /// <summary>
        /// Looked up on every access from the editors skin of the current target look and feel. It
        /// can be null, which callers check.
        /// </summary>
        protected override DevExpress.Skins.SkinElement SplashFormSkinElement
        {
            get
            {
                Skin skin = EditorsSkins.GetSkin(TargetLookAndFeel);
                return skin[EditorsSkins.SkinSplashForm];
            }
        }

        /// <summary>
        /// Empty override: the base region update is skipped.
        /// </summary>
        protected override void UpdateRegion()
        {
        }

        /// <summary>
        /// Reapplies the skin-derived values and repaints after the style changes.
        /// </summary>
        protected override void OnTargetLookAndFeelStyleChanged()
        {
            base.OnTargetLookAndFeelStyleChanged();
            UpdateLookAndFeel();
            Invalidate();
        }

        /// <summary>
        /// Keeps equal margins on both sides. A 496 px panel with the bar at X 73 gives a width of
        /// 496 − 146 = 350, and the loading label matches it.
        /// </summary>
        private void bottomPanelControl_SizeChanged(object sender, EventArgs e)
        {
            marqueeProgressBarControl.Width = bottomPanelControl.Width - marqueeProgressBarControl.Location.X * 2;
            loadingLabelControl.Width = marqueeProgressBarControl.Width;
        }

        /// <summary>
        /// Grows the rectangle by the scaled pixel minus one. At 100% it is unchanged; at 200% it
        /// gains one pixel in each dimension.
        /// </summary>
        protected override void DrawContent(GraphicsCache cache, Skin skin)
        {
            Rectangle r = ClientRectangle;
            r.Width += cache.ScaleDPI.ScaleHorizontal(1) - 1;
            r.Height += cache.ScaleDPI.ScaleVertical(1) - 1; 
            // Falls back to opaque gray when the text border element is missing, empty or
            // transparent.
            Color border = CommonSkins.GetSkin(TargetLookAndFeel)[CommonSkins.SkinTextBorder]?.Border.GetTop() ?? Color.FromArgb(0xFF, 0x57, 0x57, 0x57);
            if (border == Color.Empty || border == Color.Transparent)
            {
                border = Color.FromArgb(0xFF, 0x57, 0x57, 0x57);
            }
            Pen pen = cache.GetPen(border, cache.ScaleDPI.ScaleHorizontal(1));
            // An inset pen keeps a stroke wider than one pixel inside the client area.
            pen.Alignment = PenAlignment.Inset;
            cache.DrawRectangle(pen, r);
        }

        public string Title { get { return titleLabelControl.Text; } set { titleLabelControl.Text = value; } }
        public string Subtitle { get { return subTitleLabelControl.Text; } set { subTitleLabelControl.Text = value; } }
        public string Footer { get { return footerLabelControl.Text; } set { footerLabelControl.Text = value; } }
        public string LoadingText { get { return loadingLabelControl.Text; } set { loadingLabelControl.Text = value; } }
        /// <summary>
        /// Setting this raises EditValueChanged, so a null value hides the logo.
        /// </summary>
        public object Logotype
        {
            get { return pictureEdit.EditValue; }
            set { pictureEdit.EditValue = value; }
        }
        public Size SvgImageSize { get { return pictureEdit.SvgImageSize; } set { pictureEdit.SvgImageSize = value; } }

        /// <summary>
        /// Ignores commands of other enum types. A wrong argument type throws on the cast, and so
        /// does a null for UpdateSvgImageSize.
        /// </summary>
        public override void ProcessCommand(Enum cmd, object arg)
        {
            base.ProcessCommand(cmd, arg);
            if (cmd.GetType() != typeof(SkinSplashScreenCommand))
                return;

            switch ((SkinSplashScreenCommand)cmd)
            {
                case SkinSplashScreenCommand.UpdateTitle:
                    Title = (string)arg;
                    break;
                case SkinSplashScreenCommand.UpdateSubtitle:
                    Subtitle = (string)arg;
                    break;
                case SkinSplashScreenCommand.UpdateFooter:
                    Footer = (string)arg;
                    break;
                case SkinSplashScreenCommand.UpdateLoadingText:
                    LoadingText = (string)arg;
                    break;
                case SkinSplashScreenCommand.UpdateLogoImage:
                    Logotype = arg;
                    break;
                case SkinSplashScreenCommand.UpdateSvgImageSize:
                    SvgImageSize = (Size)arg;
                    break;
            }
        }

        /// <summary>
        /// Shows the logo only while it has a value.
        /// </summary>
        private void pictureEdit_EditValueChanged(object sender, EventArgs e)
        {
            pictureEdit.Visible = pictureEdit.EditValue != null;
        }

        /// <summary>
        /// Disposes the components container only on explicit disposal, then lets the base finish.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The bottom panel's equal minimum and maximum height pin it at 160. The relative rows
        /// split the space left over 52:48 above and below the title and subtitle.
        /// </summary>
        private void InitializeComponent()
        {
            this.topTablePanel = new DevExpress.Utils.Layout.TablePanel();
            this.subTitleLabelControl = new DevExpress.XtraEditors.LabelControl();
            this.titleLabelControl = new DevExpress.XtraEditors.LabelControl();
            this.loadingLabelControl = new DevExpress.XtraEditors.LabelControl();
            this.marqueeProgressBarControl = new DevExpress.XtraEditors.MarqueeProgressBarControl();
            this.bottomPanelControl = new DevExpress.XtraEditors.PanelControl();
            this.footerTablePanel = new DevExpress.Utils.Layout.TablePanel();
            this.footerLabelControl = new DevExpress.XtraEditors.LabelControl();
            this.pictureEdit = new SkinSplashScreen.SkinSplashPictureEdit();
            ((System.ComponentModel.ISupportInitialize)(this.topTablePanel)).BeginInit();
            this.topTablePanel.SuspendLayout();
            this.marqueeProgressBarControl.Properties.BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bottomPanelControl)).BeginInit();
            this.bottomPanelControl.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.footerTablePanel)).BeginInit();
            this.footerTablePanel.SuspendLayout();
            this.pictureEdit.Properties.BeginInit();
            this.SuspendLayout();
            // 
            // topTablePanel
            // 
            this.topTablePanel.Columns.AddRange(new DevExpress.Utils.Layout.TablePanelColumn[] {
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 5F)});
            this.topTablePanel.Controls.Add(this.subTitleLabelControl);
            this.topTablePanel.Controls.Add(this.titleLabelControl);
            this.topTablePanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.topTablePanel.Location = new System.Drawing.Point(1, 1);
            this.topTablePanel.Margin = new System.Windows.Forms.Padding(0);
            this.topTablePanel.Name = "topTablePanel";
            this.topTablePanel.Rows.AddRange(new DevExpress.Utils.Layout.TablePanelRow[] {
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 52F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26F),
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 48F)});
            this.topTablePanel.Size = new System.Drawing.Size(496, 206);
            this.topTablePanel.TabIndex = 0;
            // 
            // subTitleLabelControl
            // 
            this.subTitleLabelControl.Appearance.Font = new System.Drawing.Font("Segoe UI", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.subTitleLabelControl.Appearance.Options.UseFont = true;
            this.subTitleLabelControl.Appearance.Options.UseTextOptions = true;
            this.subTitleLabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
            this.subTitleLabelControl.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
            this.subTitleLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical;
            this.topTablePanel.SetColumn(this.subTitleLabelControl, 0);
            this.subTitleLabelControl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.subTitleLabelControl.Location = new System.Drawing.Point(3, 109);
            this.subTitleLabelControl.Margin = new System.Windows.Forms.Padding(3, 0, 3, 3);
            this.subTitleLabelControl.Name = "subTitleLabelControl";
            this.subTitleLabelControl.Padding = new System.Windows.Forms.Padding(50, 0, 50, 0);
            this.topTablePanel.SetRow(this.subTitleLabelControl, 2);
            this.subTitleLabelControl.Size = new System.Drawing.Size(490, 21);
            this.subTitleLabelControl.TabIndex = 1;
            this.subTitleLabelControl.Text = "Subtitle";
            // 
            // titleLabelControl
            // 
            this.titleLabelControl.Appearance.Font = new System.Drawing.Font("Segoe UI", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.titleLabelControl.Appearance.Options.UseFont = true;
            this.titleLabelControl.Appearance.Options.UseTextOptions = true;
            this.titleLabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
            this.titleLabelControl.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
            this.titleLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical;
            this.topTablePanel.SetColumn(this.titleLabelControl, 0);
            this.titleLabelControl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.titleLabelControl.Location = new System.Drawing.Point(0, 79);
            this.titleLabelControl.Margin = new System.Windows.Forms.Padding(0);
            this.titleLabelControl.Name = "titleLabelControl";
            this.titleLabelControl.Padding = new System.Windows.Forms.Padding(50, 0, 50, 0);
            this.topTablePanel.SetRow(this.titleLabelControl, 1);
            this.titleLabelControl.Size = new System.Drawing.Size(496, 30);
            this.titleLabelControl.TabIndex = 0;
            this.titleLabelControl.Text = "Title";
            // 
            // loadingLabelControl
            // 
            this.loadingLabelControl.Appearance.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.loadingLabelControl.Appearance.Options.UseFont = true;
            this.loadingLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical;
            this.loadingLabelControl.Location = new System.Drawing.Point(72, 31);
            this.loadingLabelControl.Name = "loadingLabelControl";
            this.loadingLabelControl.Size = new System.Drawing.Size(351, 13);
            this.loadingLabelControl.TabIndex = 10;
            this.loadingLabelControl.Text = "Loading...";
            // 
            // marqueeProgressBarControl
            // 
            this.marqueeProgressBarControl.EditValue = 0;
            this.marqueeProgressBarControl.Location = new System.Drawing.Point(73, 50);
            this.marqueeProgressBarControl.Name = "marqueeProgressBarControl";
            this.marqueeProgressBarControl.Size = new System.Drawing.Size(350, 16);
            this.marqueeProgressBarControl.TabIndex = 9;
            // 
            // bottomPanelControl
            // 
            this.bottomPanelControl.Appearance.BackColor = System.Drawing.Color.Transparent;
            this.bottomPanelControl.Appearance.Options.UseBackColor = true;
            this.bottomPanelControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.bottomPanelControl.Controls.Add(this.footerTablePanel);
            this.bottomPanelControl.Controls.Add(this.loadingLabelControl);
            this.bottomPanelControl.Controls.Add(this.marqueeProgressBarControl);
            this.bottomPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.bottomPanelControl.Location = new System.Drawing.Point(1, 207);
            this.bottomPanelControl.Margin = new System.Windows.Forms.Padding(0);
            this.bottomPanelControl.MaximumSize = new System.Drawing.Size(0, 160);
            this.bottomPanelControl.MinimumSize = new System.Drawing.Size(0, 160);
            this.bottomPanelControl.Name = "bottomPanelControl";
            this.bottomPanelControl.Size = new System.Drawing.Size(496, 160);
            this.bottomPanelControl.TabIndex = 3;
            this.bottomPanelControl.SizeChanged += new System.EventHandler(this.bottomPanelControl_SizeChanged);
            // 
            // footerTablePanel
            // 
            this.footerTablePanel.Columns.AddRange(new DevExpress.Utils.Layout.TablePanelColumn[] {
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 60F),
            new DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 40F)});
            this.footerTablePanel.Controls.Add(this.footerLabelControl);
            this.footerTablePanel.Controls.Add(this.pictureEdit);
            this.footerTablePanel.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.footerTablePanel.Location = new System.Drawing.Point(0, 72);
            this.footerTablePanel.Name = "footerTablePanel";
            this.footerTablePanel.Rows.AddRange(new DevExpress.Utils.Layout.TablePanelRow[] {
            new DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26F)});
            this.footerTablePanel.Size = new System.Drawing.Size(496, 88);
            this.footerTablePanel.TabIndex = 13;
            // 
            // footerLabelControl
            // 
            this.footerLabelControl.Appearance.Font = new System.Drawing.Font("Segoe UI", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.footerLabelControl.Appearance.Options.UseFont = true;
            this.footerLabelControl.Appearance.Options.UseTextOptions = true;
            this.footerLabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near;
            this.footerLabelControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom;
            this.footerLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None;
            this.footerLabelControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.footerTablePanel.SetColumn(this.footerLabelControl, 0);
            this.footerLabelControl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.footerLabelControl.Location = new System.Drawing.Point(3, 3);
            this.footerLabelControl.Name = "footerLabelControl";
            this.footerLabelControl.Padding = new System.Windows.Forms.Padding(20, 00, 0, 20);
            this.footerTablePanel.SetRow(this.footerLabelControl, 0);
            this.footerLabelControl.Size = new System.Drawing.Size(292, 82);
            this.footerLabelControl.TabIndex = 0;
            this.footerLabelControl.Text = "Copyright ©\r\nAll Rights Reserved.";
            // 
            // pictureEdit
            // 
            this.footerTablePanel.SetColumn(this.pictureEdit, 1);
            this.pictureEdit.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pictureEdit.Location = new System.Drawing.Point(301, 3);
            this.pictureEdit.Name = "pictureEdit";
            this.pictureEdit.Properties.AllowFocused = false;
            this.pictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent;
            this.pictureEdit.Properties.Appearance.Options.UseBackColor = true;
            this.pictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.pictureEdit.Properties.Padding = new System.Windows.Forms.Padding(0, 0, 20, 20);
            this.pictureEdit.Properties.PictureAlignment = System.Drawing.ContentAlignment.BottomRight;
            this.pictureEdit.Properties.ShowMenu = false;
            this.pictureEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze;
            this.footerTablePanel.SetRow(this.pictureEdit, 0);
            this.pictureEdit.Size = new System.Drawing.Size(192, 82);
            this.pictureEdit.TabIndex = 1;
            this.pictureEdit.Visible = false;
            this.pictureEdit.EditValueChanged += new System.EventHandler(this.pictureEdit_EditValueChanged);
            // 
            // SkinSplashScreen
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(498, 368);
            this.Controls.Add(this.topTablePanel);
            this.Controls.Add(this.bottomPanelControl);
            this.Name = "SkinSplashScreen";
            this.Padding = new System.Windows.Forms.Padding(1);
            this.Text = "SkinSplashScreen";
            ((System.ComponentModel.ISupportInitialize)(this.topTablePanel)).EndInit();
            this.topTablePanel.ResumeLayout(false);
            this.marqueeProgressBarControl.Properties.EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bottomPanelControl)).EndInit();
            this.bottomPanelControl.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.footerTablePanel)).EndInit();
            this.footerTablePanel.ResumeLayout(false);
            this.pictureEdit.Properties.EndInit();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Swaps in the splash-specific repository item, so the logo uses the view info below.
        /// </summary>
        [ToolboxItem(false)]
        public class SkinSplashPictureEdit : PictureEdit
        {
            protected override RepositoryItem CreateRepositoryItemCore()
            {
                return new SkinSplashPictureEditRepositoryItem();
            }
        }

        /// <summary>
        /// Creates the splash-specific view info for each editor built from this item.
        /// </summary>
        public class SkinSplashPictureEditRepositoryItem : RepositoryItemPictureEdit
        {
            public override BaseEditViewInfo CreateViewInfo()
            {
                return new SkinSplashPictureEditViewInfo(this);
            }
        }

        public class SkinSplashPictureEditViewInfo : PictureEditViewInfo
        {
            public SkinSplashPictureEditViewInfo(RepositoryItem item)
                : base(item)
            {

            }

            /// <summary>
            /// Takes the SVG palette from the splash form skin element in its Normal state, so SVG
            /// logos are colored to match the splash skin.
            /// </summary>
            protected internal override ISvgPaletteProvider GetSvgPalette()
            {
                return SvgPaletteHelper.GetElementSvgPalette(this.LookAndFeel, "Normal", SkinProductId.Editors, EditorsSkins.SkinSplashForm);
            }
        }
    }
}
