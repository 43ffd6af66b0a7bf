namespace DevExpress.XtraEditors {
#if !DX_STANDIN
	using DevExpress.Accessibility;
#endif
	using DevExpress.Skins;
	using DevExpress.Utils;
#if !DX_STANDIN
	using DevExpress.Utils.Drawing;
#endif
	using System;
	using System.Windows.Forms;
	using System.ComponentModel;
	using System.Drawing;
#if !DX_STANDIN
	using DevExpress.Skins.XtraForm;
#endif
	using DevExpress.Utils.Menu;
	using System.Drawing.Drawing2D;


	/// <summary>
	/// Input box: an optional prompt label above the caller's editor, with that editor's EditValue
	/// as the result.
	/// </summary>
	public class XtraInputBoxForm : XtraDialogForm {
		LabelControl promptControl;
		AnchorStyles editorAnchor;

        public XtraInputBoxForm() {
			// A label always exists, so Dispose can dispose it even when no prompt was shown.
			this.promptControl = CreatePromptControl();
		}


		protected internal override XtraBaseArgs CreateMessage() { return new XtraInputBoxArgs(null, null, null, null, null, null, 0, DefaultBoolean.Default, MessageBeepSound.None); }		
		protected override bool AllowCustomLookAndFeel { get { return XtraInputBox.AllowCustomLookAndFeel; } }

		/// <summary>
		/// Layout sizes are given for 100% scaling and scaled to the current DPI.
		/// </summary>
		protected virtual int HorzIndent { get { return ScaleDPI.ScaleHorizontal(50); } }
		protected virtual int VertIndent { get { return ScaleDPI.ScaleVertical(30); } }
		protected virtual int ContentIndent { get { return ScaleDPI.ScaleVertical(7); } }
		protected virtual int ContentWidth { get { return ScaleDPI.ScaleHorizontal(390); } }
		protected virtual int ButtonIndent { get { return ScaleDPI.ScaleHorizontal(10); } }
		public DialogResult ShowInputBoxDialog(XtraInputBoxArgs message) {
			Message = message;
			return ShowMessageBoxDialog();
		}

		protected XtraInputBoxArgs Message {
			get { return (XtraInputBoxArgs)base.Message; }
			set { base.Message = value; }
		}

		protected override void CreateContent() {
			// The input layout goes into Message.Content before the base call that builds the
			// content.
			Message.Content = CreateInputBoxContent();
			base.CreateContent();
		}
		protected virtual Control CreateInputBoxContent() {
			XtraUserControl userControl = new XtraUserControl();
            userControl.Width = ContentWidth;
            int currentTop = VertIndent;
			if(!string.IsNullOrEmpty(Message.Prompt)) {
				this.promptControl = CreatePromptControl();
#if !DX_STANDIN
				this.promptControl.AllowHtmlString = Message.AllowHtmlText.ToBoolean(false);
				this.promptControl.HtmlImages = Message.HtmlImages ?? HtmlImages;
#endif
				this.promptControl.Text = Message.Prompt;
				// The label is inset HorzIndent on both sides: 390 - 2 * 50 = 290 wide at 100%.
				this.promptControl.Bounds = new Rectangle(HorzIndent, currentTop,
					ContentWidth - 2 * HorzIndent, promptControl.Height);
				userControl.Controls.Add(this.promptControl);
				currentTop += this.promptControl.Height + ContentIndent;
			}
			// The editor belongs to the caller; its anchor is saved here and restored in OnClosed.
			this.editorAnchor = Message.Editor.Anchor;
			Message.Editor.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			// The editor starts with the default response, which OnShown selects.
			Message.Editor.EditValue = Message.DefaultResponse;

            // The editor is widened to at least the inset content width, but a wider editor keeps
            // its width.
            int minEditorWidth = Math.Max(Message.Editor.Width, ContentWidth - 2 * HorzIndent);
			Message.Editor.Bounds = new Rectangle(HorzIndent, currentTop, minEditorWidth, Message.Editor.Height);

			// This leaves VertIndent - ButtonIndent (30 - 10 = 20 at 100%) below the editor.
			currentTop += Message.Editor.Height + VertIndent - ButtonIndent;
			userControl.Size = new Size(Math.Max(Message.Editor.Width + 2 * HorzIndent, userControl.Width), Message.Editor.Height + 2 * VertIndent);
			userControl.MinimumSize = new Size(Message.Editor.MinimumSize.Width + 2 * HorzIndent,
				Message.Editor.MinimumSize.Height + 2 * VertIndent);
			userControl.Controls.Add(Message.Editor);
            // This height replaces the one set above; only the width from that Size is kept.
            userControl.Height = currentTop; 
			return userControl;
		}
		protected override void CreateButtons() {
			base.CreateButtons();
			SimpleButton cancelButton = CancelButton as SimpleButton;
			if(cancelButton == null) return;
			// Cancel skips validation so an invalid value cannot block dismissing the box.
			cancelButton.CausesValidation = false;
		}
		
		protected override void OnShown(EventArgs e) {
			base.OnShown(e);
			// Selecting everything lets typing replace the default response.
			Message.Editor.Focus();			
			Message.Editor.SelectAll();
		}
		protected override void OnClosed(EventArgs e) {
			base.OnClosed(e);
			// Gives the caller's editor back its original anchor.
			if(Message.Editor != null) Message.Editor.Anchor = editorAnchor;
		}
		protected virtual LabelControl CreatePromptControl() {
			LabelControl label = new LabelControl();
			label.Appearance.TextOptions.WordWrap = WordWrap.NoWrap;
#if !DX_STANDIN
			label.Appearance.TextOptions.Trimming = Trimming.EllipsisCharacter;
#endif
			label.AutoSizeMode = LabelAutoSizeMode.Vertical;
			return label;
		}
		/// <summary>
		/// Returns null when no message has been assigned.
		/// </summary>
		public virtual object InputResult { get { if(Message != null) return Message.Editor.EditValue; else return null; } }
		public virtual object DefaultResponse { get { if(Message != null) return Message.DefaultResponse; else return null; } }
		protected override void DrawSeparator(Graphics g) { }
		protected override void Dispose(bool disposing) {
			base.Dispose(disposing);
			if(disposing) {
				this.promptControl.Dispose();
				this.promptControl = null;
				// The editor helper is disposed together with the form.
				if(Message != null && Message.EditorHelper != null) Message.EditorHelper.Dispose();
			}
		}
	}
}
