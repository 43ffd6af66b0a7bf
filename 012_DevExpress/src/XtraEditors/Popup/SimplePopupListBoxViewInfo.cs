/*
 * Computes layout and drawing settings for list boxes shown in editor popups.
 * SimplePopupListBoxViewInfo wraps item text with ellipsis trimming, lets a subclass-supplied
 * drop-down item height replace the minimum item height, and turns on HTML text only when the
 * owning editor allows it. It also picks a skinned or plain combo box item painter.
 * PopupListBoxViewInfo reads that height from the popup list box's Properties. It also creates an
 * HTML context whose container and sender are resolved from the owning editor rather than from the
 * list itself.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Html.Internal;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Registrator;

namespace DevExpress.XtraEditors.Popup {
	public class SimplePopupListBoxViewInfo : BaseListBoxViewInfo {
		readonly TextOptions popupListBoxTextOptions;
		public SimplePopupListBoxViewInfo(SimplePopupListBox owner) : base(owner) {
			// Built once per view info and returned as DefaultTextOptions: near and centered
			// alignment, word wrap and ellipsis trimming.
			this.popupListBoxTextOptions = new TextOptions(HorzAlignment.Near, VertAlignment.Center, WordWrap.Wrap, Trimming.EllipsisCharacter);
		}
		protected override bool UseSkinBackgroundElement {
			get { return true; }
		}
		protected override bool DrawSkinBackgroundElement {
			get { return false; }
		}
		protected override bool UseInplacePaddings {
			get { return true; }
		}
		protected internal Size GetItemSize(int index) {
			return CalcItemSize(index, false);
		}
		/// <summary>
		/// A nonzero DropDownItemHeight replaces the base minimum outright, even when it is
		/// smaller; zero, the value here, keeps the base result. Example: a height of 30 yields 30
		/// whatever the base computes.
		/// </summary>
		protected internal override int CalcItemMinHeight() {
			int ret = base.CalcItemMinHeight();
			if(DropDownItemHeight != 0)  
				ret = DropDownItemHeight;
			return ret;
		}
		public override DevExpress.Utils.TextOptions DefaultTextOptions {
			get { return this.popupListBoxTextOptions; }
		}
		protected virtual int DropDownItemHeight { get { return 0; } }
		/// <summary>
		/// HTML drawing needs an owning editor; with no owner, or when the editor's view info
		/// disallows HTML strings, items are drawn as plain text.
		/// </summary>
		protected internal override bool GetHtmlDrawText() {
			if(OwnerEdit == null || !OwnerEdit.ViewInfo.AllowHtmlString) return false;
			return true;
		}
		protected override object GetHtmlImages() {
			return OwnerEdit != null ? OwnerEdit.Properties.HtmlImages : null;
		}
		protected BaseEdit OwnerEdit {
			get { return this.OwnerControl != null ? OwnerControl.OwnerEdit : null; }
		}
		protected override BaseListBoxItemPainter CreateItemPainter() {
			if(IsSkinnedHighlightingEnabled) return ComboBoxSkinItemPainter.Instance;
			return ComboBoxItemPainter.Instance;
		}
		/// <summary>
		/// Selected items count as focused too, so the focused look follows either state.
		/// </summary>
		protected internal override bool IsFocusedItem(ListBoxItemObjectInfoArgs e) {
			return (e.ItemState & DrawItemState.Focus) != 0 || (e.ItemState & DrawItemState.Selected) != 0;
		}
		/// <summary>
		/// Typed view of the owner; null when the owner is not a SimplePopupListBox.
		/// </summary>
		protected SimplePopupListBox OwnerControl { get { return base.OwnerControl as SimplePopupListBox; } }
	}
	public class PopupListBoxViewInfo : SimplePopupListBoxViewInfo {
		public PopupListBoxViewInfo(PopupListBox owner) : base(owner) { }
		protected override ListBoxHtmlContext CreateHtmlContext(BaseListBoxControl owner) {
			return new PopupListBoxHtmlContext(owner);
		}
		protected PopupListBox OwnerControl { get { return base.OwnerControl as PopupListBox; } }
		/// <summary>
		/// Reads the height from the owning PopupListBox's Properties; a value of zero leaves the
		/// base minimum height in place.
		/// </summary>
		protected override int DropDownItemHeight { get { return OwnerControl.Properties.DropDownItemHeight; } }
		protected override bool UseSkinBackgroundElement {
			get { return true; }
		}
		protected override bool DrawSkinBackgroundElement {
			get { return false; }
		}
		/// <summary>
		/// Typed view of the owning editor; null when that editor is not a ComboBoxEdit.
		/// </summary>
		protected ComboBoxEdit OwnerEdit { get { return base.OwnerEdit as ComboBoxEdit; } }
	}
	/// <summary>
	/// Resolves HTML binding through the editor that owns the popup list, so the container lookup
	/// and the event sender refer to that editor, not to the list control.
	/// </summary>
	class PopupListBoxHtmlContext : ListBoxHtmlContext {
		readonly PopupListBox OwnerControl; 
		public PopupListBoxHtmlContext(BaseListBoxControl control) : base(control) {
			// The cast leaves the field null when the control is not a PopupListBox.
			this.OwnerControl = control as PopupListBox;
		}
		protected override object GetContainerCore() {
			return DxHtmlBinderHelper.FindContainer(this.OwnerControl.OwnerEdit);
		}
   		protected override object SenderCore {
			get {
				return OwnerControl.OwnerEdit;
			}
		}
	}
}
