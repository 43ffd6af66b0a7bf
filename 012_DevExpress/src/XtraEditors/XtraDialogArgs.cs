/*
 * Builds the settings objects for dialogs that host a control and for input boxes. XtraDialogArgs
 * only adds a Content control to the base settings. XtraInputBoxArgs sets Content to null,
 * defaults to OK and Cancel buttons, and during construction creates an editor whose kind follows
 * the runtime type of the default response. It does this through a lazily created repository that
 * maps numeric types to a spin editor.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
namespace DevExpress.XtraEditors {
	#region XtraDialogArgs
	public class XtraDialogArgs : XtraBaseArgs {
		Control content;
		public XtraDialogArgs(IWin32Window owner, Control content, string caption, DialogResult[] buttons, int defaultButtonIndex) :
			this(null, owner, content, caption, buttons, defaultButtonIndex, DefaultBoolean.Default, MessageBeepSound.None) { }
		public XtraDialogArgs(UserLookAndFeel lookAndFeel = null, IWin32Window owner = null, Control content = null, string caption = null, DialogResult[] buttons = null,
			int defaultButtonIndex = 0, DefaultBoolean allowHtmlText = DefaultBoolean.Default, MessageBeepSound beep = MessageBeepSound.None) : base(lookAndFeel, owner, caption, buttons, defaultButtonIndex, allowHtmlText, beep) {
			this.content = content;
		}
		public Control Content { get => content; set => content = value; }
	}
	#endregion XtraDialogArgs
	#region XtraInputBoxArgs
	public class XtraInputBoxArgs : XtraDialogArgs {
		public XtraInputBoxArgs(IWin32Window owner, string prompt, string title, object defaultResponse) :
			this(null, owner, prompt, title, defaultResponse, null, 0, DefaultBoolean.Default, MessageBeepSound.None) { }
		public XtraInputBoxArgs(UserLookAndFeel lookAndFeel = null, IWin32Window owner = null, string prompt = null, string title = null, object defaultResponse = null,
			DialogResult[] buttons = null, int defaultButtonIndex = 0, DefaultBoolean allowHtmlText = DefaultBoolean.Default, MessageBeepSound beep = MessageBeepSound.None)
			: base(lookAndFeel, owner, null, title, buttons, defaultButtonIndex, allowHtmlText, beep) {
			// A null buttons array becomes OK then Cancel; a supplied array, even an empty one, is
			// kept as given.
			Buttons = buttons ?? new DialogResult[] { DialogResult.OK, DialogResult.Cancel };
			Content = null;
			Caption = title;
			Prompt = prompt;
			DefaultResponse = defaultResponse;
			// CreateEditor runs last because it reads DefaultResponse, which must already be
			// assigned by this point.
			CreateEditor();
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public new Control Content { get => base.Content; set => base.Content = value; }
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public new DialogResult[] Buttons { get => base.Buttons; set => base.Buttons = value; }
		public string Prompt { get; set; }
		public BaseEdit Editor { get; set; }
		public object DefaultResponse { get; set; }
		protected virtual void CreateEditor() {
			// A null default response is treated as a string, so the editor comes from the
			// repository's entry for string.
			Type editorType = typeof(string);
			if(DefaultResponse != null)
				editorType = DefaultResponse.GetType();
			Editor = EditorHelper.GetRepositoryItem(editorType).CreateEditor();
		}
		InputBoxEditorsRepository editorHelper;
		/// <summary>
		/// Created on first use and then reused for every later editor lookup made by this
		/// instance.
		/// </summary>
		internal InputBoxEditorsRepository EditorHelper => editorHelper ?? (editorHelper = new InputBoxEditorsRepository());
		internal class InputBoxEditorsRepository : XtraEditors.Repository.DefaultEditorsRepository {
			public override DevExpress.XtraEditors.Repository.RepositoryItem GetRepositoryItem(Type type) {
				DevExpress.XtraEditors.Repository.RepositoryItem item = null;
				// Numeric types get a new spin editor item, which is added to Items on each call;
				// for example, a DefaultResponse of 5, an int, yields a spin editor.
				if(DevExpress.XtraEditors.Repository.DefaultEditorsRepository.IsNumeric(type)) {
					item = CreateDefaultNumericItem();
					Items.Add(item);
				}
				// Non-numeric types fall through to the base repository's own mapping.
				return item ?? base.GetRepositoryItem(type);
			}
			protected virtual DevExpress.XtraEditors.Repository.RepositoryItem CreateDefaultNumericItem() {
				return new DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit();
			}
		}
	}
	#endregion XtraInputBoxArgs
}
