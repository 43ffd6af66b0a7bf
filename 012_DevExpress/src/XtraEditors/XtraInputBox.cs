using DevExpress.LookAndFeel;
using DevExpress.Utils;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
    /// <summary>
    /// Static entry point for input dialogs; every Show overload builds an XtraInputBoxArgs, shows
    /// a form modally and maps the dialog result to the entry or null.
    /// </summary>
    public static class XtraInputBox {
		public enum Buttons {
			/// <summary>
			/// Values line up with the matching MessageBoxButtons members, so both enums pass
			/// through the same button-to-result conversion.
			/// </summary>
			OK = 0, OKCancel = 1, YesNo = 4
		}
		static XtraInputBox() {
			// Sets the fallback used by XtraBaseArgs.DefaultButtonsAlignment when an args object
			// has no explicit ButtonAlignment.
			ButtonsAlignment = HorizontalAlignment.Right;
		}
		private static XtraInputBoxForm GetInputBoxForm(XtraInputBoxArgs args) {
			// The native form is chosen only when the helper reports the args can be shown that
			// way; otherwise the skinned form is used.
#if !DX_STANDIN
			if(Internal.XtraMessageHelper.CanUseNativeForm(args)) {
				return new NativeInputBoxForm();
			}
#endif
			return new XtraInputBoxForm();
		}
#if !DX_STANDIN
		[DXBrowsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public static String Show(String prompt, String title, String defaultResponse, MessageBoxButtons buttons) {
			return Show(null, prompt, title, defaultResponse, buttons);
		}
		[DXBrowsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public static String Show(IWin32Window owner, String prompt, String title, String defaultResponse, MessageBoxButtons buttons) {
			XtraInputBoxArgs args = new XtraInputBoxArgs(null, owner, prompt, title, defaultResponse, Internal.XtraMessageHelper.MessageBoxButtonsToDialogResults(buttons), 0, DefaultBoolean.Default, MessageBeepSound.None);
			return GetStringResult(args, Show(args));
		}
#endif
		public static String Show(String prompt, String title, String defaultResponse) {
			return Show(null, prompt, title, defaultResponse);
		}
		public static String Show(IWin32Window owner, String prompt, String title, String defaultResponse) {
			XtraInputBoxArgs args = new XtraInputBoxArgs(owner, prompt, title, defaultResponse);
			return GetStringResult(args, Show(args));
		}
#if !DX_STANDIN
		public static String Show(String prompt, String title, String defaultResponse, Buttons buttons) {
			return Show(null, prompt, title, defaultResponse, buttons);
		}
		public static String Show(IWin32Window owner, String prompt, String title, String defaultResponse, Buttons buttons) {
			XtraInputBoxArgs args = new XtraInputBoxArgs(null, owner, prompt, title, defaultResponse, Internal.XtraMessageHelper.MessageBoxButtonsToDialogResults(buttons), 0, DefaultBoolean.Default, MessageBeepSound.None);
			return GetStringResult(args, Show(args));
		}
#endif
		public static object Show(XtraInputBoxArgs args) {
			var form = GetInputBoxForm(args);
			var result = form.ShowInputBoxDialog(args);
			// Only OK and Yes count as acceptance; Cancel, No, closing the window or any other
			// result yields null even if the user typed text.
			return (result == DialogResult.OK || result == DialogResult.Yes) ? form.InputResult : null;
		}
#if !DX_STANDIN
		[DXBrowsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public static T? Show<T>(String prompt, String title, T defaultResponse, MessageBoxButtons buttons) where T : struct {
			return Show<T>(null, prompt, title, defaultResponse, buttons);
		}
		[DXBrowsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public static T? Show<T>(IWin32Window owner, String prompt, String title, T defaultResponse, MessageBoxButtons buttons) where T : struct {
			XtraInputBoxArgs args = new XtraInputBoxArgs(null, owner, prompt, title, defaultResponse, Internal.XtraMessageHelper.MessageBoxButtonsToDialogResults(buttons), 0, DefaultBoolean.Default, MessageBeepSound.None);
			return Show<T>(args);
		}
#endif
		public static T? Show<T>(String prompt, String title, T defaultResponse) where T : struct {
			return Show<T>(null, prompt, title, defaultResponse);
		}
		public static T? Show<T>(IWin32Window owner, String prompt, String title, T defaultResponse) where T : struct {
			XtraInputBoxArgs args = new XtraInputBoxArgs(owner, prompt, title, defaultResponse);
			return Show<T>(args);
		}
#if !DX_STANDIN
		public static T? Show<T>(String prompt, String title, T defaultResponse, Buttons buttons) where T : struct {
			return Show<T>(null, prompt, title, defaultResponse, buttons);
		}
		public static T? Show<T>(IWin32Window owner, String prompt, String title, T defaultResponse, Buttons buttons) where T : struct {
			XtraInputBoxArgs args = new XtraInputBoxArgs(null, owner, prompt, title, defaultResponse, Internal.XtraMessageHelper.MessageBoxButtonsToDialogResults(buttons), 0, DefaultBoolean.Default, MessageBeepSound.None);
			return Show<T>(args);
		}
#endif
		public static T? Show<T>(XtraInputBoxArgs args) where T : struct {
			var form = GetInputBoxForm(args);
			var result = form.ShowInputBoxDialog(args);
			// Same acceptance rule as the untyped Show; a declined dialog returns null without
			// attempting conversion.
			return (result == DialogResult.OK || result == DialogResult.Yes) ? GetTypedResult<T>(args, form.InputResult) : null;
		}
		static bool IsNullValue(XtraInputBoxArgs args, object resultValue) {
			// With a custom editor, that editor decides what counts as empty; without one, both
			// null and DBNull are treated as no entry.
			return args.Editor == null ? resultValue == null || resultValue is DBNull : args.Editor.IsNullValue(resultValue);
		}
		static string GetStringResult(XtraInputBoxArgs args, object result) {
			// An empty value becomes null rather than an empty string, so callers can tell "no
			// value" apart from a typed value.
			return IsNullValue(args, result) ? null : Convert.ToString(result);
		}
		static T? GetTypedResult<T>(XtraInputBoxArgs args, object result) where T : struct {
			if(IsNullValue(args, result))
				return null;
			// T is constrained to struct, so the nullable check is a safeguard; for int,
			// typeof(int) is used directly.
			Type underlyingType = Nullable.GetUnderlyingType(typeof(T)) ?? typeof(T);
			// Only FormatException is caught; InvalidCastException or OverflowException from
			// ChangeType (for example 300 converted to byte) still propagate to the caller.
			try { return (T)Convert.ChangeType(result, underlyingType); }
			catch(FormatException) { return null; }
		}
		public static bool AllowCustomLookAndFeel { get; set; }
		public static HorizontalAlignment ButtonsAlignment { get; set; }
    }
#if !DX_STANDIN
	/// <summary>
	/// Looks up the form's buttons by the DialogResult they return; the indexer yields null when no
	/// button carries that result.
	/// </summary>
	public class MessageButtonCollection {
		XtraBaseForm form;
		public MessageButtonCollection(XtraBaseForm form) {
			this.form = form;
		}
		public DevExpress.XtraEditors.SimpleButton this[DialogResult index] {
			get {
				return form.Buttons.FirstOrDefault(x => x.DialogResult == index);
			}
		}
	}
	public class XtraMessageShowingArgs : EventArgs {
		XtraForm form;
        MessageButtonCollection buttons;
		public XtraMessageShowingArgs(XtraForm form) {
			this.form = form;
			// Buttons stays null when the form is not an XtraBaseForm, so handlers of Showing must
			// check it before indexing.
			if(Form != null)
				buttons = new MessageButtonCollection(Form);
		}
		public XtraForm MessageBoxForm { get { return form; } }
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public XtraBaseForm Form { get { return form as XtraBaseForm; } }
		public MessageButtonCollection Buttons { get { return buttons; } }
	}
#else
	// DX_STANDIN: the message box's form as handed to XtraMessageBox.Showing (the button collection needs the vendor's forms).
	public class XtraMessageShowingArgs : EventArgs {
		public XtraMessageShowingArgs(XtraForm form) { MessageBoxForm = form; }
		public XtraForm MessageBoxForm { get; private set; }
	}
#endif
#if !DX_STANDIN
	public class XtraBaseArgs : Utils.Text.IStringImageProvider, Utils.Text.IStringSvgImageProvider {
#else
	public class XtraBaseArgs {
#endif
		/// <summary>
		/// Layout constants in pixels; touch UI doubles the base indent from 6 to 12.
		/// </summary>
		internal const int MinFormWidth = 136;
		internal const int BaseIndent = 6;
		internal const int TouchIndent = 12;
		public XtraBaseArgs(UserLookAndFeel lookAndFeel, IWin32Window owner, string caption, DialogResult[] buttons, int defaultButtonIndex, DefaultBoolean allowHtmlText, MessageBeepSound beep) {
			// Created through a virtual factory so derived args can supply their own
			// AutoCloseOptions subtype.
			this.AutoCloseOptions = CreateAutoCloseOptions();
			LookAndFeel = lookAndFeel;
			Owner = owner;
			Caption = caption;
			// A null button list falls back to a single OK button, so the dialog always has at
			// least one way to close.
			Buttons = buttons ?? new DialogResult[] { DialogResult.OK };
			DefaultButtonIndex = defaultButtonIndex;
			AllowHtmlText = allowHtmlText;
			MessageBeepSound = beep;
			AllowTrimCaption = false;
			// Both paddings start equal to DefaultPadding, which is what lets the skin override
			// them until a caller assigns a different value.
			ContentPadding = DefaultPadding;
			ButtonPadding = DefaultPadding;
#if !DX_STANDIN
			HtmlTemplate = new DevExpress.Utils.Html.HtmlTemplate();
#endif
		}
		protected virtual AutoCloseOptions CreateAutoCloseOptions() {
			return new AutoCloseOptions();
		}
		public bool AllowTrimCaption { get; set; }
		public DefaultBoolean AllowHtmlText { get; set; }
		public UserLookAndFeel LookAndFeel { get; set; }
		/// <summary>
		/// Resolution order: explicit LookAndFeel, then the owner's if it is an XtraForm, else
		/// null.
		/// </summary>
		public UserLookAndFeel GetLookAndFeel() {
			if(LookAndFeel != null)
				return LookAndFeel;
			XtraForm owner = Owner as XtraForm;
			if(owner != null)
				return owner.LookAndFeel;
			return null;
		}
		public AutoCloseOptions AutoCloseOptions { get; set; }
		public string Caption { get; set; }
		public int DefaultButtonIndex { get; set; }
		public IWin32Window Owner { get; set; }
		public DialogResult[] Buttons { get; set; }
		public MessageBeepSound MessageBeepSound { get; set; }
		public HorzAlignment ButtonAlignment { get; set; }
#if !DX_STANDIN
		public event EventHandler<XtraMessageShowingArgs> Showing;
		protected internal virtual void RaiseShowing(XtraForm form) {
			if(Showing == null) return;
			Showing(this, new XtraMessageShowingArgs(form));
		}
#endif
		public object HtmlImages { get; set; }
#if !DX_STANDIN
		bool IsTouchUI {
			get {
				if(LookAndFeel == null)
					return WindowsFormsSettings.TouchUIMode == DevExpress.LookAndFeel.TouchUIMode.True;
				return LookAndFeel.GetTouchUI();
			}
		}
#else
		bool IsTouchUI { get { return false; } }
#endif
		/// <summary>
		/// Computed on every read from the current touch mode, so changing LookAndFeel or the
		/// global touch setting after construction changes the value compared against.
		/// </summary>
		protected internal Padding DefaultPadding { get { return new Padding(IsTouchUI ? TouchIndent : BaseIndent); } }
		public Padding ContentPadding { get; set; }
		public Padding ButtonPadding { get; set; }
#if !DX_STANDIN
		protected Skins.Skin Skin {
			get {
				return Skins.SkinManager.Default.GetSkin(Skins.SkinProductId.Common, LookAndFeel);
			}
		}
		#region Basic
		protected Skins.Skin BasicSkin {
			get {
				return Skins.SkinManager.Default.GetSkin((object)DevExpress.Skins.SkinProductId.Common, "Basic");
			}
		}
		/// <summary>
		/// Skin padding is off in this base class; derived args opt in by overriding this.
		/// </summary>
		protected virtual bool CanUseSkinPadding { 
			get {
				return false;
			}
		}
		bool CanUseContentPaddingSkin {
			get {
				// Any padding the caller set explicitly wins over the skin; only the untouched
				// default is replaced.
				if(ContentPadding != DefaultPadding) return false; 
				if(!CanUseSkinPadding) return false;
				return ContentPaddingSkin != null;
			}
		}		
		internal Padding GetContentPadding() {
			if(!CanUseContentPaddingSkin) {
				return ContentPadding;
			}
			return ContentPaddingSkin.Value;
		}
		Padding? ContentPaddingSkin {
			get {
				if(Skin == null || BasicSkin == null) return null;
				// The basic skin value is looked up first with the current padding as fallback,
				// and the active skin then falls back to that result.
				Skins.SkinPaddingEdges skinPadding = BasicSkin.Properties.GetPadding("XtraMessageBoxContentPadding", new Skins.SkinPaddingEdges(ContentPadding));
				return Skin.Properties.GetPadding("XtraMessageBoxContentPadding", skinPadding).ToPadding();
			}
		}
		bool CanUseButtonPaddingSkin {
			get {
				if(ButtonPadding != DefaultPadding) return false; 
				if(!CanUseSkinPadding) return false;
				return ButtonPaddingSkin != null;
			}
		}		
		internal Padding GetButtonPadding() {
			if(!CanUseButtonPaddingSkin) {
				return ButtonPadding;
			}
			return ButtonPaddingSkin.Value;
		}
		Padding? ButtonPaddingSkin {
			get {
				if(Skin == null || BasicSkin == null) return null;
				Skins.SkinPaddingEdges skinPadding = BasicSkin.Properties.GetPadding("XtraMessageBoxButtonPadding", new Skins.SkinPaddingEdges(ButtonPadding));
				return Skin.Properties.GetPadding("XtraMessageBoxButtonPadding", skinPadding).ToPadding();
			}
		}
		#endregion
#else
		internal Padding GetContentPadding() { return ContentPadding; }
		internal Padding GetButtonPadding() { return ButtonPadding; }
#endif
		protected virtual HorizontalAlignment DefaultButtonsAlignment { get { return XtraInputBox.ButtonsAlignment; } }
		/// <summary>
		/// Any ButtonAlignment other than Near, Far or Center, such as Default, defers to
		/// DefaultButtonsAlignment.
		/// </summary>
		protected internal virtual HorizontalAlignment GetButtonsAlignment() { 
			switch(ButtonAlignment) {
				case HorzAlignment.Near:
					return HorizontalAlignment.Left;
				case HorzAlignment.Far:
					return HorizontalAlignment.Right;
				case HorzAlignment.Center:
					return HorizontalAlignment.Center;
			}
			return DefaultButtonsAlignment; 
		}
#if !DX_STANDIN
		object GetHtmlImages() {
			// Images set on the args take priority over those of an owning XtraForm.
			if(HtmlImages != null) return HtmlImages;
			XtraForm owner = Owner as XtraForm;
			if(owner != null) return owner.HtmlImages;
			return null;
		}
		Image Utils.Text.IStringImageProvider.GetImage(string id) {
			object images = GetHtmlImages();
			if(images == null) return null;
			return DevExpress.Utils.Text.HtmlImageCollectionHelper.GetImage(images, id, null, null);
		}
		Image Utils.Text.IStringSvgImageProvider.GetImage(string id, Utils.Design.ISvgPaletteProvider palette) {
			object images = GetHtmlImages();
			if(images == null) return null;
			return DevExpress.Utils.Text.HtmlImageCollectionHelper.GetImage(images, id, palette, null);
		}
		public DevExpress.Utils.Html.HtmlTemplate HtmlTemplate { get; private set; }
		public event DevExpress.Utils.Html.DxHtmlElementMouseEventHandler HtmlElementMouseClick;
		internal void RaiseHtmlElementMouseClick(HtmlMessageFormBase sender, DevExpress.Utils.Html.DxHtmlElementMouseEventArgs args) {
			if(HtmlElementMouseClick != null) HtmlElementMouseClick(sender, args);
		}
		public event DevExpress.Utils.Html.DxHtmlElementMouseEventHandler HtmlElementMouseDown;
		internal void RaiseHtmlElementMouseDown(HtmlMessageFormBase sender, DevExpress.Utils.Html.DxHtmlElementMouseEventArgs args) {
			if(HtmlElementMouseDown != null) HtmlElementMouseDown(sender, args);
		}
		public event DevExpress.Utils.Html.DxHtmlElementMouseEventHandler HtmlElementMouseUp;
		internal void RaiseHtmlElementMouseUp(HtmlMessageFormBase sender, DevExpress.Utils.Html.DxHtmlElementMouseEventArgs args) {
			if(HtmlElementMouseUp != null) HtmlElementMouseUp(sender, args);
		}
		public event DevExpress.Utils.Html.DxHtmlElementMouseEventHandler HtmlElementMouseMove;
		internal void RaiseHtmlElementMouseMove(HtmlMessageFormBase sender, DevExpress.Utils.Html.DxHtmlElementMouseEventArgs args) {
			if(HtmlElementMouseMove != null) HtmlElementMouseMove(sender, args);
		}
		public event DevExpress.Utils.Html.DxHtmlElementMouseEventHandler HtmlElementMouseOver;
		internal void RaiseHtmlElementMouseOver(HtmlMessageFormBase sender, DevExpress.Utils.Html.DxHtmlElementMouseEventArgs args) {
			if(HtmlElementMouseOver != null) HtmlElementMouseOver(sender, args);
		}
		public event DevExpress.Utils.Html.DxHtmlElementMouseEventHandler HtmlElementMouseOut;
		internal void RaiseHtmlElementMouseOut(HtmlMessageFormBase sender, DevExpress.Utils.Html.DxHtmlElementMouseEventArgs args) {
			if(HtmlElementMouseOut != null) HtmlElementMouseOut(sender, args);
		}
#endif
	}
	public class AutoCloseOptions {		
		public AutoCloseOptions() {
			// A delay of -1 means no auto-close; CanShowTimerOnDefaultButton requires a positive
			// delay.
			Delay = -1;
			ShowTimerOnDefaultButton = false;
		}
		public int Delay { get; set; }
		public bool ShowTimerOnDefaultButton { get; set; }
		protected internal bool CanShowTimerOnDefaultButton() {
			return Delay > 0 && ShowTimerOnDefaultButton;
		}
#if !DX_STANDIN
		/// <summary>
		/// Hash covers both options, so changing either yields a different value for callers that
		/// compare option sets.
		/// </summary>
		public override int GetHashCode() {
			return HashCodeHelper.FinishGeneric(0,
				Delay,
				ShowTimerOnDefaultButton);
		}
#endif
	}
}
