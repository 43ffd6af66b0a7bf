/*
 * Shows a message box rendered from HTML elements and exposes a "do not show again" check box. The
 * check box state lives as DxMessageCheckBox.CustomState in the States of the element whose ID is
 * DxMessageCheckBox.Id under Root. Close copies that state into a field, and the getter returns
 * the field once FormPainter is null. Showing is handed to
 * MessageBoxLogic.LoadPrevDialogResultAndShowDialog together with this form's
 * ShowMessageBoxDialog. Command keys go to the logic's copy handling before normal processing.
 */
using DevExpress.Skins.XtraForm;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Internal;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    using DevExpress.Skins;
    using DevExpress.Utils;

	public class HtmlMessageBoxForm : HtmlMessageFormBase, IMessageForm<XtraMessageBoxArgs>, ISupportDoNotShowAgainCheckBox {
        /// <summary>
        /// Holds the check box state captured at Close; it is returned whenever FormPainter is
        /// null.
        /// </summary>
        bool doNotShowAgainControlState;
		/// <summary>
		/// These element tags are what GetHtmlDesignerFields reports for the HTML designer.
		/// </summary>
		static readonly string[] dxMessageBoxElementTags = new string[] { DxMessageIcon.Tag, DxMessageText.Tag, DxMessageCheckBox.Tag, DxMessageButton.Tag };

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData) {
			// Every command key is offered to the copy handler first, and base processing still
			// runs afterwards.
			Logic.ProcessCopyContent(keyData);
            return base.ProcessCmdKey(ref msg, keyData);
        }
        protected override int GetMessageBeep() {
            // With a Default beep sound, the message box icon value is used as the beep code
            // instead.
            if(Message.MessageBeepSound == MessageBeepSound.Default)
                return (int)Message.ImageOptions.MessageBoxIcon;
            return (int)Message.MessageBeepSound;
        }
        protected XtraMessageBoxArgs Message {
            get { return (XtraMessageBoxArgs)base.Message; } 
            set { base.Message = value; }
        }
		protected override FormPainter CreateFormBorderPainter() {
            return new HtmlMessageBoxFormPainter(this, LookAndFeel);
        }
        protected override void Close(DialogResult result) {
            // The state is captured before base.Close runs, so the field holds the element's value
            // from that moment.
            CaptureDoNotShowAgainControlState();
            base.Close(result);
        }
        protected override string[] GetHtmlDesignerFields() {
            return dxMessageBoxElementTags;
        }
        public override BaseMessageLogic CreateLogic(IMessageForm<XtraBaseArgs> client) {
            return ((IMessageForm<XtraMessageBoxArgs>)this).CreateLogic((IMessageForm<XtraMessageBoxArgs>)(object)client);
        }
        /// <summary>
        /// Hides the base Logic with a typed cast; a base Logic that is not a MessageBoxLogic
        /// throws InvalidCastException.
        /// </summary>
        new MessageBoxLogic Logic {
            get { return (MessageBoxLogic)base.Logic; }
        }

        XtraMessageBoxArgs IMessageForm<XtraMessageBoxArgs>.Message { get { return Message; } set { Message = value; } }
        BaseMessageLogic IMessageForm<XtraMessageBoxArgs>.CreateLogic(IMessageForm<XtraMessageBoxArgs> client) {
            return new MessageBoxLogic(client);
        }
        DialogResult IMessageForm<XtraMessageBoxArgs>.ShowMessageBoxDialog(XtraMessageBoxArgs message) {
            // Passes the args and this form's ShowMessageBoxDialog to the logic, which performs
            // the show.
            return Logic.LoadPrevDialogResultAndShowDialog(message, ShowMessageBoxDialog);
        }
        void IMessageForm<XtraMessageBoxArgs>.Close(DialogResult result) {
            Close(result);
        }
        #region ISupportDoNotShowAgainCheckBox
        bool ISupportDoNotShowAgainCheckBox.DoNotShowAgainCheckBoxVisible {
            get {
                var doNotShowAgainCheckBox = Root?.FindElementById(DxMessageCheckBox.Id);
                // Counts as visible only when the element exists and its ViewInfo reports it as
                // visible.
                return doNotShowAgainCheckBox != null && doNotShowAgainCheckBox.ViewInfo.IsVisible;
            }
        }
        void CaptureDoNotShowAgainControlState() {
            doNotShowAgainControlState = ((ISupportDoNotShowAgainCheckBox)this).GetDoNotShowAgainControlState();
        }
        bool ISupportDoNotShowAgainCheckBox.GetDoNotShowAgainControlState() {
            if(FormPainter == null)
                return doNotShowAgainControlState;
            var doNotShowAgainControlCheckbox = Root?.FindElementById(DxMessageCheckBox.Id);
            // A missing element or missing Internals reads as unchecked.
            if(doNotShowAgainControlCheckbox == null || doNotShowAgainControlCheckbox.Internals == null)
                return false;
            return doNotShowAgainControlCheckbox.Internals.States.Has(DxMessageCheckBox.CustomState);
        }
        void ISupportDoNotShowAgainCheckBox.SetDoNotShowAgainControlState(bool value) {
            var doNotShowAgainControlCheckbox = Root?.FindElementById(DxMessageCheckBox.Id);
            // When the element or its Internals are missing, the value is dropped without error.
            if(doNotShowAgainControlCheckbox == null || doNotShowAgainControlCheckbox.Internals == null)
                return;
            if(value) {
                doNotShowAgainControlCheckbox.Internals.States.Add(DxMessageCheckBox.CustomState);
            } else {
                doNotShowAgainControlCheckbox.Internals.States.Delete(DxMessageCheckBox.CustomState);
            }
        }
        #endregion ISupportDoNotShowAgainCheckBox
    }
}
