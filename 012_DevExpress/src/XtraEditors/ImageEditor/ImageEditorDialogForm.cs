/*
 * Hosts an ImageEditorControl in a modal form that remembers its size and position between runs
 * and decides the dialog result when it closes. The constructor creates the editor, relays its
 * customize events, and restores the saved layout from a PropertyStore under RegistryKey; OnClosed
 * writes the layout back. Init must be called before the form is shown to load the commands and
 * the image. A Save from the editor closes the form directly, while any other close asks about
 * unsaved changes.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Design;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.ImageEditor {
    public class ImageEditorDialogForm : XtraForm, DevExpress.Utils.Menu.IDXMenuManagerProvider {
        internal const string RegistryKey = "Software\\Developer Express\\ImageEditorForm";
        ImageEditorControl editor;
        bool forceSave;
        PropertyStore store;
        System.ComponentModel.IContainer components = null;

        Control OwnerControl { get; set; }

        public event CustomizeCommandsEventHandler CustomizeCommands;
        public event CustomizeCropOptionsEventHandler CustomizeCropOptions;

        /// <summary>
        /// The sizes set here are only defaults; the stored layout restored at the end of the
        /// constructor can override them.
        /// </summary>
        public ImageEditorDialogForm() {
            InitializeComponent();

            this.Name = "ImageEditorForm";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.MinimizeBox = false;
            this.Size = new System.Drawing.Size(800, 600);
            this.MinimumSize = new System.Drawing.Size(512, 256);
            this.Text = ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.DialogCaption);

            this.store = new PropertyStore(RegistryKey);

            editor = CreateImageEditorControl();
            editor.Dock = DockStyle.Fill;
            editor.Save += Editor_Save;
            editor.CustomizeCommands += Editor_CustomizeCommands;
            editor.CustomizeCropOptions += Editor_CustomizeCropOptions;
            this.Controls.Add(editor);

            if(this.Store != null) {
                Store.Restore();
                Store.RestoreForm(this);
            }
        }

        protected virtual ImageEditorControl CreateImageEditorControl() {
            return new ImageEditorControl();
        }

        void Editor_CustomizeCropOptions(object sender, CustomizeCropOptionsEventArgs e) {
            CustomizeCropOptions?.Invoke(this, e);
        }

        void Editor_CustomizeCommands(object sender, CustomizeCommandsEventArgs e) {
            CustomizeCommands?.Invoke(this, e);
        }

        public PropertyStore Store { get { return this.store; } }

        protected override void OnClosed(EventArgs e) {
            if(Store != null) {
                Store.AddForm(this);
                Store.Store();
            }
            base.OnClosed(e);
        }

        /// <summary>
        /// Commands are installed before the image is loaded, and forceSave is reset so that a save
        /// from an earlier run does not carry over.
        /// </summary>
        public void Init(Image editImage, List<IGraphicCommand> commands) {
            this.editor.InitToolMenuCommands(commands);
            this.editor.Init(editImage);
            this.forceSave = false;
        }

        public Image GetResultImage() {
            return editor.GetResultImage();
        }

        void Editor_Save(object sender, EventArgs e) {
            this.forceSave = true;
            this.Close();
        }

        /// <summary>
        /// The result defaults to Cancel. After a Save it becomes OK only if the editor reports
        /// changes. Otherwise, when there are changes, the user is asked: Yes gives OK, No closes
        /// with Cancel, and Cancel keeps the form open. With no changes the form closes as Cancel
        /// without asking.
        /// </summary>
        protected override void OnClosing(System.ComponentModel.CancelEventArgs e) {
            base.OnClosing(e);
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            if(this.forceSave) {
                if(editor.IsChanged)
                    DialogResult = System.Windows.Forms.DialogResult.OK;
                return;
            }
            if(editor.IsChanged) {
                DialogResult res = XtraMessageBox.Show(this, ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.SaveChangesMessageBoxText),
                    ImageEditorLocalizer.GetString(ImageEditorLocalizerStringId.SaveChangesMessageBoxCaption), MessageBoxButtons.YesNoCancel);
                if(res == DialogResult.Cancel)
                    e.Cancel = true;
                if(res == DialogResult.Yes)
                    DialogResult = System.Windows.Forms.DialogResult.OK;
            }
        }

        internal virtual void SetOwner(Control owner) {
            OwnerControl = owner;
        }

        DevExpress.Utils.Menu.IDXMenuManager DevExpress.Utils.Menu.IDXMenuManagerProvider.MenuManager => GetMenuManagerCore();
        /// <summary>
        /// Without an owner control set through SetOwner there is no menu manager, and null is
        /// returned.
        /// </summary>
        protected virtual DevExpress.Utils.Menu.IDXMenuManager GetMenuManagerCore() => OwnerControl != null? DevExpress.Utils.Menu.MenuManagerHelper.GetMenuManager(LookAndFeel, OwnerControl): null;

        protected override void Dispose(bool disposing) {
            if(disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The caption set here is overwritten by the localized caption in the constructor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Text = "ImageEditorDialogForm";
        }

    }
}
