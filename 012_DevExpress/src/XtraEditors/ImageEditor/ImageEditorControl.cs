/*
 * Hosts the editing surface. A picture edit shows the current image, a top panel holds either the
 * command menu or the active tool panel, and a footer holds a save button. Menu commands execute
 * against this control, and most edits go through the ImageEditController built on the picture
 * edit: its display-change event swaps the shown image, and its result-change event refreshes the
 * undo and redo button states. While a tool panel is open it replaces the menu, and its apply,
 * cancel and preview events route to ApplyActiveTool, CancelActiveTool and PreviewActiveTool.
 * Escape, Enter, Ctrl+Z and Ctrl+Y drive the same paths.
 */
#pragma warning disable 1591

namespace DevExpress.XtraEditors.ImageEditor {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils.Controls;
    using DevExpress.Utils.Design;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors;
    using System.Collections.Generic;
    using DevExpress.Utils.Svg;
    using System.Linq;
    using System.Drawing.Imaging;

    [ToolboxItem(false)]
    public class ImageEditorControl : XtraUserControl {
        /// <summary>
        /// Largest width or height for which DirectX painting is kept; see CheckImageSizeLimit.
        /// </summary>
        const int MAX_TEXTURE_DIMENSION = 16384;
       ToolMenuControl menu;
        UndoGraphicOperationCommand cmdUndo;
        RedoGraphicOperationCommand cmdRedo;
        ImageEditController editController;
        /// <summary>
        /// Keys into the inherited Events list for the three custom events declared below.
        /// </summary>
        static readonly object customizeCommands = new object();
        static readonly object customizeCropOptions = new object();
        static readonly object activeToolChanged = new object();

        public event EventHandler Save;

        public ImageEditorControl() {
            this.InitializeComponent();
            this.pictureEdit.Properties.AllowFocused = false;
            this.pictureEdit.UseDirectXPaint = DefaultBoolean.True;
            this.pictureEdit.Properties.SizeMode = PictureSizeMode.Squeeze;
            this.pictureEdit.Properties.ShowMenu = false;
            this.pictureEdit.BackColor = this.pictureEdit.ViewInfo.GetSystemColor(SystemColors.ControlLight);
            ((IImageEditClient)this.pictureEdit).BeforeContentDraw += new BeforeContentDrawEventHandler(ImageEditorControl_BeforeContentDraw);
            this.btnSave.Text = ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.SaveButtonText);
            this.btnSave.Click += new EventHandler(BtnSave_Click);
            // Created through an overridable factory with the picture edit as client, which is
            // where self-drawing previews and UI handlers draw.
            this.editController = CreateImageEditController(this.pictureEdit);
            this.EditController.DisplayImageChanged += EditController_DisplayImageChanged;
            this.EditController.ResultImageChanged += EditController_ResultImageChanged;
            this.menu = CreateToolMenuControl();
            this.menu.Dock = DockStyle.Fill;
            this.menu.CommandClick += new EventHandler<IGraphicCommand>(Menu_CommandClick);
            this.panelTop.Controls.Add(menu);
            // Disposal of the controller and the checkerboard texture hangs on the Disposed event
            // rather than on the Dispose override.
            this.Disposed += new EventHandler(ImageEditorControl_Disposed);
        }
        protected virtual ImageEditController CreateImageEditController(IImageEditClient client) {
            return new ImageEditController(client);
        }
        protected virtual ToolMenuControl CreateToolMenuControl() {
            return new ToolMenuControl();
        }
        public ImageEditController EditController { get { return this.editController; } }
        public void InitToolMenu() {
            this.InitToolMenuCommands(ImageEditorDialog.GetDefaultCommands());
        }
        public void InitToolMenuCommands(List<IGraphicCommand> commands) {
            // The customization event is raised before the list is read, so changes made through
            // it decide which undo and redo commands are found and which buttons are built. Only
            // the first command of each undo and redo type is tracked; if either is absent, its
            // enabling is skipped.
            RaiseCustomizeToolMenu(commands);
            cmdUndo = commands.OfType<UndoGraphicOperationCommand>().FirstOrDefault();
            cmdRedo = commands.OfType<RedoGraphicOperationCommand>().FirstOrDefault();
            menu.GenerateCommandButtons(commands);
            UpdateUndoRedo();
        }
        void Menu_CommandClick(object sender, IGraphicCommand e) {
            e.Execute(this);
        }
        void BtnSave_Click(object sender, EventArgs e) {
            // An open tool is applied first so its pending change is part of the result, then Save
            // is raised.
            if(ToolPanel != null) {
                ActiveTool_Apply(this.ToolPanel, EventArgs.Empty);
            }
            if(Save != null) {
                Save(this, EventArgs.Empty);
            }
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData) {
            // Escape is consumed only when a tool was open; otherwise it goes to the base
            // handling.
            if(keyData == Keys.Escape && CancelActiveTool()) return true;
            if(keyData == Keys.Enter && ToolPanel != null) {
                ActiveTool_Apply(ToolPanel, EventArgs.Empty);
                return true;
            }
            // With a tool open, Ctrl+Z or Ctrl+Y only closes the tool and the undo or redo happens
            // on the next press; the key is consumed either way.
            if(keyData == (Keys.Z | Keys.Control)) {
                if(CancelActiveTool())
                    return true;
                Undo();
                return true;
            }
            if(keyData == (Keys.Y | Keys.Control)) {
                if(CancelActiveTool())
                    return true;
                Redo();
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }
        void ImageEditorControl_Disposed(object sender, EventArgs e) {
            if(this.EditController != null) {
                this.EditController.Dispose();
            }
            if(transparentTexture != null) {
                transparentTexture.Dispose();
                transparentTexture = null;
            }
        }
        public void Init(Image img) {
            // Checked before the image is assigned, so an oversized image is not shown with
            // DirectX painting.
            CheckImageSizeLimit(img);
            this.pictureEdit.Image = img;
            this.EditController.SetInitialImage(img);
            // A null image disables the command menu, since there is nothing to edit.
            this.menu.Enabled = img != null;
        }
        void CheckImageSizeLimit(Image img) {
            if(img == null) return;
            if(pictureEdit.UseDirectXPaint == DefaultBoolean.False) return;
            // For example, a 20000 by 300 image gives 20000, which is above 16384, so DirectX
            // painting is switched off; a width of exactly 16384 keeps it. Once it is off, later
            // images are not checked and it is not turned back on.
            var maxDimension = Math.Max(img.Width, img.Height);
            if(maxDimension > MAX_TEXTURE_DIMENSION) {
                pictureEdit.UseDirectXPaint = DefaultBoolean.False;
                pictureEdit.Update();
            }
        }
        public Image GetResultImage() {
            return EditController.ResultImage;
        }
        /// <summary>
        /// True when the processor's operation list is not empty, which is the same test that
        /// enables the undo command.
        /// </summary>
        public bool IsChanged { get { return EditController.ImageProcessor.Operations.Count > 0; } }
        void EditController_ResultImageChanged(object sender, EventArgs e) {
            UpdateUndoRedo();
        }
        void EditController_DisplayImageChanged(object sender, EventArgs e) {
            SetImage(EditController.DisplayImage);
        }
        void SetImage(Image img) {
            // The picture edit's previous image is disposed before the new display image is shown.
            Image oldImage = this.pictureEdit.Image;
            if(oldImage != null)
                oldImage.Dispose();
            this.pictureEdit.Image = img;
        }
        public IToolSettingsControl GetActiveToolControl() {
            if(ToolPanel == null)
                return null;
            return ToolPanel.ToolControl;
        }
        BaseToolControl toolPanel;
        BaseToolControl ToolPanel {
            get { return toolPanel; }
            set {
                // The reference-equality check avoids disposing the panel that is being assigned
                // again.
                if(object.ReferenceEquals(value, toolPanel)) return;
                if(ToolPanel != null) {
                    ToolPanel.Apply -= ActiveTool_Apply;
                    ToolPanel.Cancel -= ActiveTool_Cancel;
                    ToolPanel.Preview -= ActiveTool_Preview;
                    // The outgoing panel is unhooked and disposed here, so anything needed from it
                    // must be read before it is replaced.
                    toolPanel.Dispose();
                }
                this.toolPanel = value;
                if(ToolPanel != null) {
                    ToolPanel.Apply += ActiveTool_Apply;
                    ToolPanel.Cancel += ActiveTool_Cancel;
                    ToolPanel.Preview += ActiveTool_Preview;
                }
            }
        }
        void ActiveTool_Apply(object sender, EventArgs e) {
            // The sender check ignores events from a panel that is no longer the active one.
            if(ToolPanel == sender) ApplyActiveTool();
        }
        void ActiveTool_Cancel(object sender, EventArgs e) {
            if(ToolPanel == sender) CancelActiveTool();
        }
        void ActiveTool_Preview(object sender, EventArgs e) {
            if(ToolPanel == sender) PreviewActiveTool();
        }
        public void SetActiveTool(Control toolControl) {
            BaseToolControl toolPanel = BaseToolControl.Create(toolControl);
            SetActiveToolCore(toolPanel);
        }
        void SetActiveToolCore(BaseToolControl toolPanel) {
            // Passing null closes the tool and brings the menu back; ActiveToolChanged is raised
            // in both cases.
            this.ToolPanel = toolPanel;
            if(ToolPanel != null) {
                ToolPanel.Parent = this.panelTop;
                ToolPanel.Dock = DockStyle.Fill;
                menu.Visible = false;
            }
            else {
                menu.Visible = true;
            }
            OnActiveToolChanged();
        }
        protected virtual void OnActiveToolChanged() {
            var args = new ActiveToolChangedEventArgs(ToolPanel, ToolPanel == null ? null : ToolPanel.ToolControl);
            RaiseActiveToolChanged(args);
        }
        public virtual void ApplyActiveTool() {
            // Requires an open tool. The result is read before SetActiveToolCore disposes the
            // panel, and an empty operation is skipped. EndUIOperation then applies any pending UI
            // handler result, such as a crop, as a separate history step.
            BaseGraphicOperation operation = ToolPanel.GetResultOperation();
            SetActiveToolCore(null);
            if(operation != null && !operation.IsEmpty) {
                EditController.DoOperation(operation);
            }
            EditController.EndUIOperation();
        }
        public virtual void PreviewActiveTool() {
            BaseGraphicOperation operation = ToolPanel.GetResultOperation();
            // Nothing is recorded in the history here; the controller either draws the preview on
            // the picture edit or passes it to the processor's preview.
            if(operation != null) {
                EditController.PreviewOperation(operation);
            }
        }
        public virtual bool CancelActiveTool() {
            // Reports whether a tool was open, but clears any UI handler and preview in every
            // case, even when no tool was open.
            var result = ToolPanel != null;
            SetActiveToolCore(null);
            EditController.CancelUIOperation();
            EditController.CancelPreviewOperation();
            return result;
        }
        public void Undo() {
            EditController.Undo();
        }
        public void Redo() {
            EditController.Redo();
        }
        void UpdateUndoRedo() {
            if(cmdUndo != null) {
                // Runs after each result change and after the menu is built, so the buttons follow
                // the processor's history counts.
                menu.SetEnabled(cmdUndo, EditController.ImageProcessor.Operations.Count > 0);
            }
            if(cmdRedo != null) {
                menu.SetEnabled(cmdRedo, EditController.ImageProcessor.RedoStack.Count > 0);
            }
        }
        Image transparentTexture = null;
        Image TransparentTexture {
            get {
                if(transparentTexture == null) {
                    // Built once on first use as a 16 by 16 white tile with grey 8 by 8 squares in
                    // the top-left and bottom-right corners, so tiling it gives a checkerboard.
                    transparentTexture = new Bitmap(16, 16);
                    using(Graphics gr = Graphics.FromImage(transparentTexture)) {
                        gr.Clear(Color.White);
                        using(Brush b = new SolidBrush(Color.FromArgb(191, 191, 191))) {
                            gr.FillRectangle(b, new RectangleF(0, 0, 8, 8));
                            gr.FillRectangle(b, new RectangleF(8, 8, 8, 8));
                        }
                    }
                }
                return transparentTexture;
            }
        }
        void ImageEditorControl_BeforeContentDraw(object sender, BeforeContentDrawEventArgs e) {
            // Fills the picture bounds before the image is drawn so transparent pixels show the
            // checkerboard. The float bounds are truncated to whole pixels, so an X of 10.7
            // becomes 10.
            using(TextureBrush b = new TextureBrush(TransparentTexture)) {
                RectangleF r = e.ViewInfo.PictureScreenBounds;
                Rectangle rect = new Rectangle((int)r.X, (int)r.Y, (int)r.Width, (int)r.Height);
                e.GraphicsInfo.Paint.FillRectangle(e.GraphicsInfo.Graphics, b, rect);
            };
        }
        /// <summary>
        /// Crop tool controls forward their option customization here so it reaches subscribers of
        /// CustomizeCropOptions.
        /// </summary>
        protected internal virtual void OnCustomizeCropOptions(object sender, CustomizeCropOptionsEventArgs e) {
            RaiseCustomizeCropOptions(e);
        }
        public event CustomizeCommandsEventHandler CustomizeCommands {
            add { this.Events.AddHandler(customizeCommands, value); }
            remove { this.Events.RemoveHandler(customizeCommands, value); }
        }
        protected virtual void RaiseCustomizeToolMenu(List<IGraphicCommand> commands) {
            // Handlers are looked up in the Events list by the static key; the args are built even
            // when there are no subscribers.
            var customizeCommands = this.Events[ImageEditorControl.customizeCommands] as CustomizeCommandsEventHandler;
            var args = new CustomizeCommandsEventArgs(commands);
            if(customizeCommands != null)
                customizeCommands(this, args);
        }
        public event ActiveToolChangedEventHandler ActiveToolChanged {
            add { this.Events.AddHandler(activeToolChanged, value); }
            remove { this.Events.RemoveHandler(activeToolChanged, value); }
        }
        protected virtual void RaiseActiveToolChanged(ActiveToolChangedEventArgs e) {
            var activeToolChanged = this.Events[ImageEditorControl.activeToolChanged] as ActiveToolChangedEventHandler;
            if(activeToolChanged != null)
                activeToolChanged(this, e);
        }
        public event CustomizeCropOptionsEventHandler CustomizeCropOptions {
            add { this.Events.AddHandler(customizeCropOptions, value); }
            remove { this.Events.RemoveHandler(customizeCropOptions, value); }
        }
        protected virtual void RaiseCustomizeCropOptions(CustomizeCropOptionsEventArgs e) {
            var customizeCropOptions = this.Events[ImageEditorControl.customizeCropOptions] as CustomizeCropOptionsEventHandler;
            if(customizeCropOptions != null)
                customizeCropOptions(this, e);
        }

        #region Component Designer generated code
        IContainer components = null;
        public SidePanel panelTop;
        public PictureEdit pictureEdit;
        public SidePanel panelFooter;
        SimpleButton btnSave;

        protected override void Dispose(bool disposing) {
            // Disposes only the designer components; the controller and texture are released by
            // the Disposed handler.
            if(disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        void InitializeComponent() {
            this.panelTop = new SidePanel();
            this.panelFooter = new SidePanel();
            this.btnSave = new SimpleButton();
            this.pictureEdit = new PictureEdit();
            this.panelFooter.SuspendLayout();
            ((ISupportInitialize)(this.pictureEdit.Properties)).BeginInit();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.AllowResize = false;
            this.panelTop.Dock = DockStyle.Top;
            this.panelTop.Location = new Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new Size(630, 38);
            this.panelTop.TabIndex = 0;
            // 
            // panelFooter
            // 
            this.panelFooter.AllowResize = false;
            this.panelFooter.Controls.Add(this.btnSave);
            this.panelFooter.Dock = DockStyle.Bottom;
            this.panelFooter.Location = new Point(0, 462);
            this.panelFooter.Name = "panelFooter";
            this.panelFooter.Size = new Size(630, 38);
            this.panelFooter.TabIndex = 2;
            // 
            // btnSave
            // 
            this.btnSave.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.btnSave.Location = new Point(540, 7);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new Size(75, 23);
            this.btnSave.TabIndex = 0;
            this.btnSave.Text = "Save";
            // 
            // pictureEdit
            // 
            this.pictureEdit.Dock = DockStyle.Fill;
            this.pictureEdit.Location = new Point(0, 38);
            this.pictureEdit.Name = "pictureEdit";
            this.pictureEdit.Properties.AccessibleName = "Preview Image";
            this.pictureEdit.Properties.BorderStyle = BorderStyles.NoBorder;
            this.pictureEdit.Properties.ShowCameraMenuItem = CameraMenuItemVisibility.Auto;
            this.pictureEdit.Size = new Size(630, 424);
            this.pictureEdit.TabIndex = 1;
            // 
            // ImageEditorControl
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.pictureEdit);
            this.Controls.Add(this.panelFooter);
            this.Controls.Add(this.panelTop);
            this.Name = "ImageEditorControl";
            this.Size = new Size(630, 500);
            this.panelFooter.ResumeLayout(false);
            ((ISupportInitialize)(this.pictureEdit.Properties)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion
    }
    /// <summary>
    /// Both properties are null when the tool has just been closed.
    /// </summary>
    public class ActiveToolChangedEventArgs : EventArgs {
        public BaseToolControl ToolPanel { get; private set; }
        public IToolSettingsControl ActiveTool { get; private set; }
        public ActiveToolChangedEventArgs(BaseToolControl toolPanel, IToolSettingsControl activeTool) {
            ActiveTool = activeTool;
            ToolPanel = toolPanel;
        }
    }
}
