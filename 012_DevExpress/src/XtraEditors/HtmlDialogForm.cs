/*
 * Hosts a caller-supplied control, XtraDialogArgs.Content, inside an HTML-styled dialog and sizes
 * the form around it. Adding the content does four things: it saves the control's Location, Size
 * and Dock into fields, sets the form's minimum, maximum and current size from the control's
 * DPI-scaled sizes plus the painter's container padding, docks the control Fill, and puts it in
 * ContainerControl. Removing it restores the saved values and clears the container. Content is
 * added when the handle is created or the form is shown, unless it is already hosted, and removed
 * on close. Replacing Message while a handle exists swaps the old content for the new.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Skins;
    using DevExpress.Skins.XtraForm;
    using DevExpress.Utils;
    using DevExpress.Utils.Menu;
    using DevExpress.XtraEditors.Internal;
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    public class HtmlDialogForm : HtmlMessageFormBase, IMessageForm<XtraDialogArgs>, IDXMenuManagerProvider {
        /// <summary>
        /// These three fields hold the saved layout of one content control at a time, so each
        /// removal must follow the add of the same control.
        /// </summary>
        Point contentLocation;
        Size contentSize;
        DockStyle contentDock;

        protected override int GetMessageBeep() {
            return (int)Message.MessageBeepSound;
        }
        protected override FormPainter CreateFormBorderPainter() {
            return new HtmlDialogFormPainter(this, LookAndFeel);
        }
        protected XtraDialogArgs Message {
            get { return (XtraDialogArgs)base.Message; }
            // Message is read before base.Message is reassigned, so it is the outgoing content
            // that gets removed. If no handle exists yet, OnHandleCreated adds the content later.
            set {
                if(IsHandleCreated)
                    RemoveContent(Message?.Content);
                base.Message = value;
                if(IsHandleCreated)
                    AddContent(value?.Content);
            }
        }
        public DialogResult ShowMessageBoxDialog(XtraDialogArgs message) {
            Message = message;
            return ShowMessageBoxDialog();
        }

        protected override void OnShown(EventArgs e) {
            base.OnShown(e);
            // If the content is already hosted it is not added again.
            if(!ContainerControlContainsContent(Message.Content))
                AddContent(Message.Content);
        }
        protected override void OnClosed(EventArgs e) {
            base.OnClosed(e);
            // Restores the content's original layout so the caller gets its control back as it
            // was. A null Content is ignored by RemoveContent.
            RemoveContent(Message.Content);
        }
        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            if((Message?.Content != null) && !ContainerControlContainsContent(Message.Content))
                AddContent(Message.Content);
        }
        bool ContainerControlContainsContent(Control content) {
            return ContainerControl != null && ContainerControl.Controls.Contains(content);
        }
        /// <summary>
        /// Properties are captured before Dock is set to Fill; otherwise Fill would be saved and
        /// later restored. Minimum and maximum sizes apply only when the content sets them.
        /// </summary>
        void AddContent(Control content) {
            if(content == null)
                return;
            CaptureContentProperties(content);
            if(!content.MinimumSize.IsEmpty)
                MinimumSize = CalcFormSize(ScaleDPI.ScaleSize(content.MinimumSize));
            if(!content.MaximumSize.IsEmpty)
                MaximumSize = CalcFormSize(ScaleDPI.ScaleSize(content.MaximumSize));
            Size = CalcFormSize(ScaleDPI.ScaleSize(content.Size));
            content.Dock = DockStyle.Fill;
            if(!ContainerControlContainsContent(content))
                ContainerControl?.Controls.Add(content);
        }
        void RemoveContent(Control content) {
            if(content == null)
                return;
            RestoreContentProperties(content);
            // Clear empties the whole container, not just this content.
            ContainerControl?.Controls.Clear();
        }
        /// <summary>
        /// Padding is added on both axes. For example, 300x200 content with a padding of 10 on
        /// every side gives a 320x220 form.
        /// </summary>
        Size CalcFormSize(Size size) {
            Padding padding = FormPainter.ContainerPadding.ToPadding();
            return new Size(size.Width + padding.Horizontal, size.Height + padding.Vertical);
        }
        void CaptureContentProperties(Control content) {
            contentLocation = content.Location;
            contentSize = content.Size;
            contentDock = content.Dock;
        }
        void RestoreContentProperties(Control content) {
            content.Location = contentLocation;
            content.Size = contentSize;
            content.Dock = contentDock;
        }
        public override BaseMessageLogic CreateLogic(IMessageForm<XtraBaseArgs> client) {
            // The cast through object lets the base-typed client reach the typed interface method;
            // a client that is not IMessageForm<XtraDialogArgs> throws InvalidCastException.
            return ((IMessageForm<XtraDialogArgs>)this).CreateLogic((IMessageForm<XtraDialogArgs>)(object)client);
        }
        BaseMessageLogic IMessageForm<XtraDialogArgs>.CreateLogic(IMessageForm<XtraDialogArgs> client) {
            return new DialogLogic(client);
        }
        XtraDialogArgs IMessageForm<XtraDialogArgs>.Message { get { return Message; } set { Message = value; } }
        void IMessageForm<XtraDialogArgs>.Close(DialogResult result) {
            Close(result);
        }

        IDXMenuManager IDXMenuManagerProvider.MenuManager => GetMenuManagerCore();

        /// <summary>
        /// Passes the look and feel, the message's owner and the form's own Owner to
        /// XtraDialogForm.GetDialogMenuManager.
        /// </summary>
        protected virtual IDXMenuManager GetMenuManagerCore() => XtraDialogForm.GetDialogMenuManager(LookAndFeel, Message.Owner, Owner);
    }
}
