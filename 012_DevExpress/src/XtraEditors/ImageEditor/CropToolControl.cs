/*
 * A settings bar for the crop tool, with an aspect-ratio combo box, width and height spin editors
 * and an angle track bar. SetHandler attaches a CropOperationHandler, builds the aspect-ratio list
 * through InitCropOptions and sends the default ratio and the crop-region ratio to the handler.
 * Handler changes flow back through Handler_Changed into the spin editors, and spin edits flow
 * forward to SetWidth or SetHeight. The editor subscriptions are removed during each write so that
 * one direction does not trigger the other. GetOperation returns only a rotation read from the
 * track bar, and validity comes from the last crop result the handler reported.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Mask;

namespace DevExpress.XtraEditors.ImageEditor {
    [ToolboxItem(false)]
    public class CropToolControl : XtraUserControl, IToolSettingsControl, ISupportOperationValidation {
        /// <summary>
        /// This field is set only through SetHandler and is null when the input was not a
        /// CropOperationHandler or after disposal.
        /// </summary>
        CropOperationHandler handler;

        public event EventHandler Changed;
        /// <summary>
        /// This event is raised at the end of each Handler_Changed, after the spin editors show the
        /// handler's current rectangle.
        /// </summary>
        public event EventHandler OperationChanged;
        /// <summary>
        /// This event is raised by InitCropOptions each time a handler is attached, and subscribers
        /// may edit the ratio list, the default ratio and the region ratio in place.
        /// </summary>
        public event CustomizeCropOptionsEventHandler CustomizeCropOptions;

        public CropToolControl() {
            InitializeComponent();
            Disposed += CropToolControl_Disposed;

            // Each localized label text is also used as the accessible name of the editor placed
            // next to it.
            labelAspect.Text = ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropAspectRatioText);
            comboBoxEdit1.AccessibleName = labelAspect.Text;
            labelStr.Text = ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropAngleText);
            trackBarControl1.AccessibleName = labelStr.Text;
            labelWidth.Text = ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropWidthText);
            seWidth.AccessibleName = labelWidth.Text;
            labelHeight.Text = ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropHeightText);
            seHeight.AccessibleName = labelHeight.Text;
            // Moving the angle slider only raises Changed, because the angle itself is read later
            // in GetOperation.
            trackBarControl1.EditValueChanged += delegate { RaiseChanged(); };
            trackBarControl1.BeforeShowValueToolTip += TrackBarControl1_BeforeShowValueToolTip;
            SubscribeEditors();
        }

        /// <summary>
        /// The defaults are Manual, Original and Square, with Manual selected and a crop region at
        /// 0.6 of the image. Subscribers of CustomizeCropOptions can replace any of these before
        /// the args are returned.
        /// </summary>
        protected virtual CustomizeCropOptionsEventArgs InitCropOptions() {
            AspectRatioInfo manualRatioInfo = new AspectRatioInfo(AspectRatioMode.Manual, ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropAspectRatioManual));
            List<AspectRatioInfo> infos = new List<AspectRatioInfo> {  manualRatioInfo,
                new AspectRatioInfo(AspectRatioMode.Original, ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropAspectRatioOriginal)),
                new AspectRatioInfo(AspectRatioMode.Square, ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.OperationCropAspectRatioSquare)),                    
            };
            var e = new CustomizeCropOptionsEventArgs(infos, manualRatioInfo, 0.6f);
            CustomizeCropOptions?.Invoke(this, e);
            return e;
        }

        /// <summary>
        /// The combo box shows each item through ToString, so the caption of the wrapped ratio is
        /// displayed, or "&lt;empty&gt;" for a null ratio.
        /// </summary>
        internal class AspectRatioMenuItem {
            public AspectRatioInfo Info { get; }
            public AspectRatioMenuItem(AspectRatioInfo ratioInfo) {
                Info = ratioInfo;
            }
            public override string ToString() {
                return Info != null ? Info.Caption : "<empty>";
            }
        }

        /// <summary>
        /// This adds one item per ratio and returns the item whose position matches
        /// DefaultAspectRatio. If the default is not in the list, IndexOf returns -1 and the clamp
        /// picks index 0. If the list is empty, Count - 1 is -1, so the result is null.
        /// </summary>
        private CropToolControl.AspectRatioMenuItem PopulateCropAspectMenuItems(List<AspectRatioMenuItem> list, CustomizeCropOptionsEventArgs e)
        {
            foreach (AspectRatioInfo rateInfo in e.AspectRatios)
            {
                list.Add(new AspectRatioMenuItem(rateInfo));
            }
            int defaultIndex = Math.Min(Math.Max(0, e.AspectRatios.IndexOf(e.DefaultAspectRatio)), list.Count - 1);
            return defaultIndex >= 0 ? list[defaultIndex] : null;
        }
        void SubscribeEditors() {
            seWidth.EditValueChanged += OnWidthSpinValueChanged;
            seHeight.EditValueChanged += OnHeightSpinValueChanged;
        }
        void UnsubscribeEditors() {
            seWidth.EditValueChanged -= OnWidthSpinValueChanged;
            seHeight.EditValueChanged -= OnHeightSpinValueChanged;
        }
        void CropToolControl_Disposed(object sender, EventArgs e) {
            SetHandler(null);
        }
        /// <summary>
        /// The tooltip shows half the slider value with one decimal place, for example 45 shows as
        /// "22.5", which is the same halving that GetOperation applies.
        /// </summary>
        void TrackBarControl1_BeforeShowValueToolTip(object sender, TrackBarValueToolTipEventArgs e) {
            float val = (int)trackBarControl1.EditValue / 2f;
            e.ShowArgs.ToolTip = val.ToString("0.0");
        }
        #region IToolSettingsControl
        public CropOperationHandler Handler { get { return handler; } }
        /// <summary>
        /// The old handler and the combo event are detached first, so that refilling the combo box
        /// pushes no selection to any handler. Any input that is not a CropOperationHandler leaves
        /// the control detached.
        /// </summary>
        public void SetHandler(BaseUIOperationHandler input) {
            if (handler != null) handler.Changed -= Handler_Changed;
            comboBoxEdit1.SelectedValueChanged -= ComboBoxEdit1_SelectedValueChanged;

            this.handler = input as CropOperationHandler;
            if (handler != null) {
                var cropOptions = InitCropOptions();

                List<AspectRatioMenuItem> menuItems = new List<AspectRatioMenuItem>();
                var defaultAspectMenuItem = PopulateCropAspectMenuItems(menuItems, cropOptions);
                comboBoxEdit1.Properties.Items.Clear();
                comboBoxEdit1.Properties.Items.AddRange(menuItems);
                // The selection is set before the combo event is subscribed, so the default ratio
                // reaches the handler only through the explicit call below.
                comboBoxEdit1.SelectedItem = defaultAspectMenuItem;
                comboBoxEdit1.SelectedValueChanged += ComboBoxEdit1_SelectedValueChanged;
                // The region ratio is applied before the aspect ratio, and the handler's Changed
                // event is subscribed only after both are set.
                handler.SetCropRegionToImageRatio(cropOptions.CropRegionToImageRatio);
                if (defaultAspectMenuItem != null)
                {
                    handler.SetAspectRatioInfo(defaultAspectMenuItem.Info);
                }
                handler.Changed += Handler_Changed;
                // This direct call fills the spin editors right away instead of waiting for the
                // handler's first change.
                Handler_Changed(this, EventArgs.Empty);
            }
        }

        private void ComboBoxEdit1_SelectedValueChanged(object sender, EventArgs e) {
            if (handler != null) {
                handler.SetAspectRatioInfo(((AspectRatioMenuItem)comboBoxEdit1.SelectedItem).Info);
            }
        }

        /// <summary>
        /// The result crop's rectangle is preferred, with the handler's actual crop rectangle as
        /// the fallback. The maximums keep the size inside the image from the rectangle's origin,
        /// so an image 800 wide with X = 100 allows a width of up to 700. The editors are
        /// unsubscribed so that setting Value does not call back into SetWidth or SetHeight.
        /// </summary>
        void Handler_Changed(object sender, EventArgs e) {
            currentCrop = handler.GetResultOperation() as CropOperation;
            Rectangle rect = currentCrop != null ? currentCrop.Rect : handler.GetActualCropRect();
            Size imageSize = handler.Client == null ? Size.Empty : handler.Client.ImageSize;
            try {
                UnsubscribeEditors();
                seWidth.Value = rect.Width;
                seHeight.Value = rect.Height;
                seWidth.Properties.MaxValue = (imageSize.Width - rect.X);
                seHeight.Properties.MaxValue = (imageSize.Height - rect.Y);
            } finally {
                SubscribeEditors();
            }
            RaiseOperationChanged();
        }
        void OnHeightSpinValueChanged(object sender, EventArgs e) {
            OnSpinValueChangedCore(((SpinEdit)sender), false);
        }
        void OnWidthSpinValueChanged(object sender, EventArgs e) {
            OnSpinValueChangedCore((SpinEdit)sender, true);
        }

        /// <summary>
        /// The spin value is converted to an int and sent to the handler while the editors are
        /// unsubscribed. The finally block resubscribes them even if the handler throws.
        /// </summary>
        private void OnSpinValueChangedCore(SpinEdit spinEdit, bool isWidthSpin) {
            if (handler == null) return;
            try
            {
                int spinValue = Convert.ToInt32(spinEdit.Value);
                UnsubscribeEditors();
                if(isWidthSpin)
                {
                    handler.SetWidth(spinValue);
                }
                else
                {
                    handler.SetHeight(spinValue);
                }
            } finally {
                SubscribeEditors();
            }
        }
        void RaiseChanged() {
            if (Changed != null)
                Changed(this, EventArgs.Empty);
        }
        void RaiseOperationChanged() {
            if (OperationChanged != null)
                OperationChanged(this, EventArgs.Empty);
        }
        #endregion

        /// <summary>
        /// This holds the last result from the handler as a CropOperation, and it is null when that
        /// result is not a crop, which makes IsValid false.
        /// </summary>
        private CropOperation currentCrop;
        /// <summary>
        /// Only a rotation is returned, at half the slider value, so the -90 to 90 range becomes
        /// -45 to 45, while the crop itself goes through the handler.
        /// </summary>
        BaseGraphicOperation IToolSettingsControl.GetOperation() {
            float angle = ((int)trackBarControl1.EditValue) / 2f;
            return new RotateOperation(angle);
        }
        bool ISupportOperationValidation.IsValid {
            get {
                return currentCrop != null && currentCrop.IsValid;
            }
        }

        #region Designer
        System.ComponentModel.IContainer components;
        DevExpress.Utils.Layout.StackPanel stackPanel;
        ComboBoxEdit comboBoxEdit1;
        LabelControl labelAspect;
        SpinEdit seWidth;
        SpinEdit seHeight;
        TrackBarControl trackBarControl1;
        LabelControl labelStr;
        LabelControl labelWidth;
        LabelControl labelHeight;

        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The designer places the controls in a stack panel. The spin editors use a digits-only
        /// regex mask, and the track bar spans -90 to 90 with a value tooltip.
        /// </summary>
        void InitializeComponent() {
            this.stackPanel = new DevExpress.Utils.Layout.StackPanel();
            this.labelAspect = new LabelControl();
            this.comboBoxEdit1 = new ComboBoxEdit();
            this.labelWidth = new LabelControl();
            this.seWidth = new SpinEdit();
            this.labelHeight = new LabelControl();
            this.seHeight = new SpinEdit();
            this.labelStr = new LabelControl();
            this.trackBarControl1 = new TrackBarControl();
            ((System.ComponentModel.ISupportInitialize)(this.stackPanel)).BeginInit();
            this.stackPanel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.comboBoxEdit1.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.seWidth.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.seHeight.Properties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarControl1.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // stackPanel
            // 
            this.stackPanel.Controls.Add(this.labelAspect);
            this.stackPanel.Controls.Add(this.comboBoxEdit1);
            this.stackPanel.Controls.Add(this.labelWidth);
            this.stackPanel.Controls.Add(this.seWidth);
            this.stackPanel.Controls.Add(this.labelHeight);
            this.stackPanel.Controls.Add(this.seHeight);
            this.stackPanel.Controls.Add(this.labelStr);
            this.stackPanel.Controls.Add(this.trackBarControl1);
            this.stackPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.stackPanel.Location = new Point(0, 0);
            this.stackPanel.Name = "stackPanel";
            this.stackPanel.Size = new Size(534, 38);
            this.stackPanel.TabIndex = 0;
            // 
            // labelAspect
            // 
            this.labelAspect.Location = new Point(3, 12);
            this.labelAspect.Name = "labelAspect";
            this.labelAspect.Size = new Size(62, 13);
            this.labelAspect.TabIndex = 1;
            this.labelAspect.Text = "Aspect ratio:";
            // 
            // comboBoxEdit1
            // 
            this.comboBoxEdit1.Location = new Point(71, 9);
            this.comboBoxEdit1.Name = "comboBoxEdit1";
            this.comboBoxEdit1.Properties.Buttons.AddRange(new EditorButton[] {
                new EditorButton(ButtonPredefines.Combo)});
            this.comboBoxEdit1.Properties.TextEditStyle = TextEditStyles.DisableTextEditor;
            this.comboBoxEdit1.Size = new Size(82, 20);
            this.comboBoxEdit1.TabIndex = 0;
            // 
            // labelWidth
            // 
            this.labelWidth.Location = new Point(174, 12);
            this.labelWidth.Margin = new System.Windows.Forms.Padding(18, 3, 0, 3);
            this.labelWidth.Name = "labelWidth";
            this.labelWidth.Size = new Size(14, 13);
            this.labelWidth.TabIndex = 6;
            this.labelWidth.Text = "W:";
            // 
            // seWidth
            // 
            this.seWidth.Location = new Point(191, 9);
            this.seWidth.Name = "seWidth";
            this.seWidth.Properties.Buttons.AddRange(new EditorButton[] {
                new EditorButton(ButtonPredefines.Combo)});
            this.seWidth.Properties.Mask.EditMask = "\\d+";
            this.seWidth.Properties.Mask.MaskType = MaskType.RegEx;
            this.seWidth.Size = new Size(62, 20);
            this.seWidth.TabIndex = 2;
            // 
            // labelHeight
            // 
            this.labelHeight.Location = new Point(259, 12);
            this.labelHeight.Margin = new System.Windows.Forms.Padding(3, 3, 0, 3);
            this.labelHeight.Name = "labelHeight";
            this.labelHeight.Size = new Size(11, 13);
            this.labelHeight.TabIndex = 7;
            this.labelHeight.Text = "H:";
            // 
            // seHeight
            // 
            this.seHeight.Location = new Point(273, 9);
            this.seHeight.Name = "seHeight";
            this.seHeight.Properties.Buttons.AddRange(new EditorButton[] {
                new EditorButton(ButtonPredefines.Combo)});
            this.seHeight.Properties.Mask.EditMask = "\\d+";
            this.seHeight.Properties.Mask.MaskType = MaskType.RegEx;
            this.seHeight.Size = new Size(62, 20);
            this.seHeight.TabIndex = 3;
            // 
            // labelStr
            // 
            this.labelStr.Location = new Point(356, 12);
            this.labelStr.Margin = new System.Windows.Forms.Padding(18, 3, 0, 3);
            this.labelStr.Name = "labelStr";
            this.labelStr.Size = new Size(31, 13);
            this.labelStr.TabIndex = 5;
            this.labelStr.Text = "Angle:";
            // 
            // trackBarControl1
            // 
            this.trackBarControl1.Location = new Point(390, 4);
            this.trackBarControl1.Name = "trackBarControl1";
            this.trackBarControl1.Properties.Alignment = DevExpress.Utils.VertAlignment.Center;
            this.trackBarControl1.Properties.AutoSize = false;
            this.trackBarControl1.Properties.LabelAppearance.Options.UseTextOptions = true;
            this.trackBarControl1.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
            this.trackBarControl1.Properties.Maximum = 90;
            this.trackBarControl1.Properties.Minimum = -90;
            this.trackBarControl1.Properties.ShowValueToolTip = true;
            this.trackBarControl1.Properties.TickStyle = System.Windows.Forms.TickStyle.None;
            this.trackBarControl1.Size = new Size(147, 30);
            this.trackBarControl1.TabIndex = 4;
            this.trackBarControl1.Value = 0;
            // 
            // CropToolControl
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.stackPanel);
            this.Name = "CropToolControl";
            this.Size = new Size(534, 38);
            ((System.ComponentModel.ISupportInitialize)(this.stackPanel)).EndInit();
            this.stackPanel.ResumeLayout(false);
            this.stackPanel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.comboBoxEdit1.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.seWidth.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.seHeight.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarControl1.Properties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarControl1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
    /// <summary>
    /// DefaultAspectRatio is selected only if it is one of the entries in AspectRatios, otherwise
    /// the first entry is selected.
    /// </summary>
    public class CustomizeCropOptionsEventArgs: EventArgs
    {
        public CustomizeCropOptionsEventArgs(List<AspectRatioInfo> aspectRatios, AspectRatioInfo defaultAspectRatio, float cropRegionToImageRatio)
        {
            AspectRatios = aspectRatios;
            DefaultAspectRatio = defaultAspectRatio;
            CropRegionToImageRatio = cropRegionToImageRatio;
        }
        public List<AspectRatioInfo> AspectRatios { get; }
        public AspectRatioInfo DefaultAspectRatio { get; set; }
        /// <summary>
        /// This value is passed to SetCropRegionToImageRatio and defaults to 0.6.
        /// </summary>
        public float CropRegionToImageRatio { get; set; }

    }
}
