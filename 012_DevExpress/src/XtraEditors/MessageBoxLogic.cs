/*
 * Shows a message box whose content is an HTML template taken from the message arguments, and
 * turns clicks, keys or an auto-close countdown into a DialogResult. Template elements count as
 * buttons when their id is one of the "dialogresult-" ids mapped in DialogResults.
 * ShowMessageBoxDialog assigns Message, which loads the template, then lets Logic apply
 * look-and-feel, caption, owner and topmost settings before showing the form modally. OnShown
 * focuses the default button, and mouse events on HTML elements are passed on to the Message so
 * its handlers see them.
 */
using DevExpress.Utils.Accessibility;
using DevExpress.Utils.Helpers;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Internal;
using DevExpress.XtraEditors.Native;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Helpers;
using DevExpress.XtraEditors.Registrator;
using DevExpress.Accessibility;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Subclasses supply the beep value passed to Logic.OnShown and the logic object itself;
    /// everything else about the dialog is handled here.
    /// </summary>
    public abstract class HtmlMessageFormBase : DirectXFormBase, IMessageForm<XtraBaseArgs>, ISupportAutoClose {
        XtraBaseArgs message;
        BaseMessageLogic logic;
        /// <summary>
        /// Countdown text for the template; only the Timer property writes it, and it invalidates
        /// only when the value changes.
        /// </summary>
        string timer;
        Timer autoCloseTimer;
        /// <summary>
        /// A template element whose id equals one of these strings acts as the matching button.
        /// DialogResultNone has no entry in DialogResults, so GetButtons, GetActiveButton and the
        /// Enter key ignore an element with that id.
        /// </summary>
        protected const string DialogResultPrefix = "dialogresult-";
        protected const string DialogResultOK = DialogResultPrefix + "ok";
        protected const string DialogResultYes = DialogResultPrefix + "yes";
        protected const string DialogResultNo = DialogResultPrefix + "no";
        protected const string DialogResultCancel = DialogResultPrefix + "cancel";
        protected const string DialogResultAbort = DialogResultPrefix + "abort";
        protected const string DialogResultRetry = DialogResultPrefix + "retry";
        protected const string DialogResultIgnore = DialogResultPrefix + "ignore";
        protected const string DialogResultNone = DialogResultPrefix + "none";
        /// <summary>
        /// The static constructor runs before the type is first used, so the message components are
        /// registered before any template is parsed.
        /// </summary>
        static HtmlMessageFormBase() {
            RegisterMessageBoxHtmlComponents();
        }
        public static void RegisterMessageBoxHtmlComponents() {
            DxMessageIcon.Register();
            DxMessageText.Register();
            DxMessageCheckBox.Register();
            DxMessageButton.Register();
            DxMessageContent.Register();
            DxMessageFooter.Register();
        }
        protected abstract int GetMessageBeep();
        /// <summary>
        /// The setter copies the message's template into the form and marks the HTML dirty, so the
        /// message must be assigned before the form paints.
        /// </summary>
        protected internal virtual XtraBaseArgs Message { 
            get => message; 
            set {
                message = value;
                HtmlTemplate.Assign(message.HtmlTemplate);
                ForceInvalidate();
            }
        }
        /// <summary>
        /// Used both ways: from id to result for closing, and from result back to id when building
        /// Buttons.
        /// </summary>
        internal Dictionary<string, DialogResult> DialogResults { get; } = new Dictionary<string, DialogResult>() {
            { DialogResultOK, DialogResult.OK },
            { DialogResultYes, DialogResult.Yes },
            { DialogResultNo, DialogResult.No },
            { DialogResultCancel, DialogResult.Cancel },
            { DialogResultAbort, DialogResult.Abort },
            { DialogResultRetry, DialogResult.Retry },
            { DialogResultIgnore, DialogResult.Ignore }
        };
        /// <summary>
        /// Lazily yields one entry per result in Message.Buttons. For DialogResult.Yes at position
        /// 1 this gives caption "Yes", id "dialogresult-yes" and index 1.
        /// </summary>
        internal IEnumerable<HtmlMessageButtonInfo> Buttons {
            get {
                for(int i = 0; i < Message.Buttons.Length; i++) {
                    var result = Message.Buttons[i];
                    var caption = Enum.GetName(typeof(DialogResult), result);
                    yield return new HtmlMessageButtonInfo() {
                        MessageButtonCaption = caption,
                        MessageButtonId = DialogResults.Where(v => v.Value == result).First().Key,
                        MessageButtonIndex = i
                    };
                }
            }
        }
        protected override void OnShown(EventArgs e) {
            base.OnShown(e);
            Logic.OnShown(GetMessageBeep());
            if(DXAccessibility.ShouldNotifyClients && DXAccessible != null)
                DXAccessibility.NotifyClients(AccessibleEvents.SystemAlert, DXAccessibility.GetAutomationElementForNotify(DXAccessible, -1, -1), this, -1, int.MinValue);
            // The default index is clamped to the buttons found: with three buttons,
            // DefaultButtonIndex 5 becomes 2 and -1 becomes 0.
            var buttons = GetButtons().OrderBy(b => b.TabIndex).ToArray();
            if(buttons == null || buttons.Length == 0) return;
            int index = Math.Max(0, Math.Min(Message.DefaultButtonIndex, buttons.Length - 1));
            buttons[index].Focus(true);
        }
        protected override void OnLoad(EventArgs e) {
            base.OnLoad(e);
            Logic.OnLoad();
        }
        /// <summary>
        /// Keys are handled only after the template root exists. Letter keys, Escape and C go
        /// through Close(string), which does nothing when the template has no element with that id,
        /// so pressing Y on an OK-only box is ignored. base.ProcessDialogKey is still called after
        /// a close.
        /// </summary>
        protected override bool ProcessDialogKey(Keys keyData) {
            if(Root != null) {
                switch(keyData) {
                    case Keys.Escape: Close(DialogResultCancel); break;
                    case Keys.Enter: {
                            // Enter acts only when the focused element has a button id.
                            DxHtmlElement button = GetActiveButton();
                            if(button == null) break;
                            Close(DialogResults[button.Id]);
                            break;
                        }
                    case Keys.Up:
                    case Keys.Right:
                        Root.FocusNext();
                        break;
                    case Keys.Down:
                    case Keys.Left:
                        Root.FocusPrev();
                        break;
                    case Keys.O: Close(DialogResultOK); break;
                    case Keys.C: Close(DialogResultCancel); break;
                    case Keys.Y: Close(DialogResultYes); break;
                    case Keys.N: Close(DialogResultNo); break;
                    case Keys.A: Close(DialogResultAbort); break;
                    case Keys.R: Close(DialogResultRetry); break;
                    case Keys.I: Close(DialogResultIgnore); break;
                }
            }
            return base.ProcessDialogKey(keyData);
        }
        protected internal HtmlMessageFormBasePainter FormPainter { get => (HtmlMessageFormBasePainter)base.FormPainter; }
        protected override DevExpress.Skins.XtraForm.FormPainter CreateFormBorderPainter() { return new HtmlMessageFormBasePainter(this, LookAndFeel); }
        /// <summary>
        /// Closes only if the template really contains the element, so keyboard shortcuts cannot
        /// pick a result that has no visible button.
        /// </summary>
        protected virtual void Close(string id) {
            var button = Root.FindElementById(id);
            if(button == null) return;
            Close(DialogResults[id]);
        }
        /// <summary>
        /// The auto-close timer is stopped and disposed so it cannot tick after the form has
        /// closed.
        /// </summary>
        protected virtual void Close(DialogResult result) {
            DialogResult = result;
            (this as ISupportAutoClose)?.StopTimer();
            Close();
        }
        public DialogResult ShowMessageBoxDialog(XtraBaseArgs args) { Message = args; return ShowMessageBoxDialog(); }
        /// <summary>
        /// The order matters: look-and-feel and caption are set first, then Showing is raised so
        /// handlers see a configured form. With no owner, the box appears in the taskbar and is
        /// centred on the screen; with an owner, it is centred on the parent. The topmost check
        /// falls back to Message.Owner when no owner was resolved.
        /// </summary>
        protected virtual DialogResult ShowMessageBoxDialog() {
            Logic.SetLookAndFeel(this, Message.GetLookAndFeel(), XtraMessageBox.AllowCustomLookAndFeel);
            Logic.SetFormPreference(this, Message.Caption, false);
            IWin32Window owner = Logic.FindOwner(Message.Owner);
            Message.RaiseShowing(this);
            ShowInTaskbar = owner == null;
            StartPosition = ShowInTaskbar ? FormStartPosition.CenterScreen : FormStartPosition.CenterParent;
            if(Logic.IsMessageBoxFormNeedTopMost(owner ?? Message.Owner)) TopMost = true;
            return DoShowDialog(owner);
        }
        protected virtual DialogResult DoShowDialog(IWin32Window owner) {
            ShowDialog(owner);
            return GetDialogResult(DialogResult);
        }
        /// <summary>
        /// A result of None, for example from an auto-close with no button found, is reported as
        /// Cancel.
        /// </summary>
        protected virtual DialogResult GetDialogResult(DialogResult result) { 
            if(result == DialogResult.None) return DialogResult.Cancel;
            return result;
        }
        /// <summary>
        /// This comes from the painter's element, which can be null, so callers such as
        /// ProcessDialogKey and GetButtons check it first.
        /// </summary>
        protected DxHtmlRootElement Root { get => FormPainter.Element; }
        protected virtual void ForceInvalidate() {
            FormPainter?.SetHtmlDirty();
            Invalidate();
        }
        DxHtmlElement GetActiveButton() {
            string id = Root.ActiveElement?.Id;
            if(id != null && DialogResults.ContainsKey(id)) return Root.ActiveElement;
            return null;
        }
        /// <summary>
        /// Yields in DialogResults key order; callers sort the result themselves.
        /// </summary>
        IEnumerable<DxHtmlElement> GetButtons() {
            if(Root != null) {
                foreach(var item in DialogResults.Keys) {
                    DxHtmlElement button = Root.FindElementById(item);
                    if(button != null) yield return button;
                }
            }
        }
        /// <summary>
        /// Created on first access through the subclass's CreateLogic, passing this form as the
        /// client.
        /// </summary>
        protected BaseMessageLogic Logic { get => logic ?? (logic = CreateLogic(this)); }
        public abstract BaseMessageLogic CreateLogic(IMessageForm<XtraBaseArgs> client);
        XtraBaseArgs IMessageForm<XtraBaseArgs>.Message { get => Message; set => Message = value; }
        void IMessageForm<XtraBaseArgs>.Close(DialogResult result) { Close(result); }
        internal string Timer {
            get => timer;
            set {
                if(timer == value) return;
                timer = value;
                ForceInvalidate();
            }
        }
        int ISupportAutoClose.Delay { get => Message.AutoCloseOptions.Delay; }
        bool ISupportAutoClose.CanShowTimer { get => Message.AutoCloseOptions.CanShowTimerOnDefaultButton(); }
        void ISupportAutoClose.TimerTextUpdate(int timer) { Timer = timer.ToString(); }
        /// <summary>
        /// Each tick updates the shown text. Once the remaining count reaches zero or less, the
        /// form closes with the default button's result.
        /// </summary>
        void ISupportAutoClose.TimerTick(int timer) {
            (this as ISupportAutoClose).TimerTextUpdate(timer);
            if(timer <= 0) Close(CaptureResultFromDefaultButton());
        }
        void ISupportAutoClose.StartTimer() { AutoCloseTimer?.Start(); }
        void ISupportAutoClose.StopTimer() { AutoCloseTimer?.Stop(); AutoCloseTimer?.Dispose(); }
        Timer AutoCloseTimer { get => autoCloseTimer ?? (autoCloseTimer = Logic.CreateAutoCloseTimer(this)); }
        /// <summary>
        /// Builds each candidate id from the enum names, for example "dialogresult-" + "OK"
        /// lowercased to "dialogresult-ok". Because OrderBy is a stable sort, the second OrderBy
        /// makes TabIndex the main key and ViewInfo.Index the tie-breaker. The default index is
        /// clamped the same way as in OnShown, and with no buttons the result is None.
        /// </summary>
        DialogResult CaptureResultFromDefaultButton() {
            var buttonsDomElements = new List<DxHtmlElement>();
            foreach (var name in Enum.GetNames(typeof(DialogResult))) {
                var buttonKey = (DialogResultPrefix + name).ToLowerInvariant();
                DxHtmlElement domElement = Root.FindElementById(buttonKey);
                if(domElement != null) buttonsDomElements.Add(domElement);
            }
            if(buttonsDomElements.Count == 0) return DialogResult.None;
            int index = Math.Max(0, Math.Min(Message.DefaultButtonIndex, buttonsDomElements.Count - 1));
            return GetDialogResultById(buttonsDomElements.OrderBy(e => e.ViewInfo.Index).OrderBy(e => e.TabIndex).ElementAt(index).Id);
        }
        /// <summary>
        /// The "closebutton" id also maps to Cancel, and any unknown id gives None, which callers
        /// treat as "don't close".
        /// </summary>
        DialogResult GetDialogResultById(string id) {
            switch(id) {
                case DialogResultOK: return DialogResult.OK;
                case DialogResultYes: return DialogResult.Yes;
                case DialogResultNo: return DialogResult.No;
                case "closebutton":
                case DialogResultCancel: return DialogResult.Cancel;
                case DialogResultAbort: return DialogResult.Abort;
                case DialogResultRetry: return DialogResult.Retry;
                case DialogResultIgnore: return DialogResult.Ignore;
                default: return DialogResult.None;
            }
        }
        /// <summary>
        /// A click on a button id closes the form first, then the base and Message click events are
        /// still raised for the same element.
        /// </summary>
        protected override void RaiseHtmlElementMouseClick(DxHtmlElementMouseEventArgs args) {
            var result = GetDialogResultById(args.ElementId);
            if(result != DialogResult.None) Close(result);
            base.RaiseHtmlElementMouseClick(args);
            Message?.RaiseHtmlElementMouseClick(this, args);
        }
        /// <summary>
        /// The base event is raised first, then the Message's handler, if a message is assigned.
        /// </summary>
        protected override void RaiseHtmlElementMouseDown(DxHtmlElementMouseEventArgs args) { base.RaiseHtmlElementMouseDown(args); Message?.RaiseHtmlElementMouseDown(this, args); }
        protected override void RaiseHtmlElementMouseUp(DxHtmlElementMouseEventArgs args) { base.RaiseHtmlElementMouseUp(args); Message?.RaiseHtmlElementMouseUp(this, args); }
        protected override void RaiseHtmlElementMouseMove(DxHtmlElementMouseEventArgs args) { base.RaiseHtmlElementMouseMove(args); Message?.RaiseHtmlElementMouseMove(this, args); }
        protected override void RaiseHtmlElementMouseOver(DxHtmlElementMouseEventArgs args) { base.RaiseHtmlElementMouseOver(args); Message?.RaiseHtmlElementMouseOver(this, args); }
        protected override void RaiseHtmlElementMouseOut(DxHtmlElementMouseEventArgs args) { base.RaiseHtmlElementMouseOut(args); Message?.RaiseHtmlElementMouseOut(this, args); }
        protected override BaseAccessible CreateAccessibleInstance() { return new HtmlMessageFormBaseAccessible(this); }
    }
    /// <summary>
    /// Exposes the message form to accessibility clients as a window, with the rendered HTML as an
    /// extra child whenever a non-empty template is loaded.
    /// </summary>
    public class HtmlMessageFormBaseAccessible : ContainerBaseAccessible {
        public HtmlMessageFormBaseAccessible(HtmlMessageFormBase htmlMessageFormBase) : base(htmlMessageFormBase) {
        }
        HtmlMessageFormBase HtmlMessageForm { get => Control as HtmlMessageFormBase; }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Window;
        }
        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo res = base.GetChildrenInfo();
            // The "HTML" entry adds one child to the count only when there is template content to
            // expose.
            if(HtmlMessageForm?.HtmlTemplate != null && !HtmlMessageForm.HtmlTemplate.IsEmpty)
                res["HTML"] = 1;
            return res;
        }
        /// <summary>
        /// After the count changes, the child is built from the form painter, which renders the
        /// HTML.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            if(HtmlMessageForm?.HtmlTemplate != null && !HtmlMessageForm.HtmlTemplate.IsEmpty) {
                var html = HtmlMessageForm.FormPainter;
                if(html != null)
                    AddChild(Utils.Html.DxHtmlBaseAccessible.CreateDxHtmlAccessible(html, null));
            }
        }
    }
}
