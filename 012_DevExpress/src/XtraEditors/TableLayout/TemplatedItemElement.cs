/*
 * A tile element that can be bound to a data field and switched between design-time display and
 * real-data display. Its visibility and line-count setters ignore unchanged values and otherwise
 * call OnPropertiesChanged; setting a non-empty FieldName also copies it into Text. GetDisplayText
 * and GetDisplayImage choose what to show. With ShowRealData they show the element's own text.
 * Otherwise they show the field name, or a placeholder image for fields whose column type maps to
 * a picture editor. Assign and AssignWithoutDefault extend the base copy with these extra
 * settings.
 */
using System;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Serializing;
using System.ComponentModel;

namespace DevExpress.XtraEditors.TableLayout {
	public class TemplatedItemElement : TileItemElement {
		/// <summary>
		/// When true, GetDisplayText shows the element's Text and DrawAsImageField is false.
		/// </summary>
		protected internal virtual bool ShowRealData { get; set; }
		bool textVisible = true;
		bool imageVisible = true;
		[DefaultValue(true), DXCategory("Appearance"), Description("")]
		public bool TextVisible {
			get { return textVisible; }
			set {
				if(value == textVisible) return;
				textVisible = value;
				OnPropertiesChanged();
			}
		}
		[DefaultValue(true), DXCategory("Appearance"), Description("")]
		public bool ImageVisible {
			get { return imageVisible; }
			set {
				if(value == imageVisible) return;
				imageVisible = value;
				OnPropertiesChanged();
			}
		}
		string fieldName;
		[DXCategory("Data")]
		public string FieldName {
			get { return fieldName; }
			set {
				// An equal value returns early, so assigning the same field name neither touches
				// Text nor runs OnFieldNameChanged.
				if(string.Equals(fieldName, value)) return ;
				fieldName = value;
				OnFieldNameChanged();
			}
		}
		void OnFieldNameChanged() {
			// Clearing FieldName leaves Text as it was. A non-empty name overwrites Text; for
			// example, FieldName "Price" sets Text to "Price".
			if(string.IsNullOrEmpty(FieldName)) return;
			Text = FieldName;
		}
		int maxLineCount;
		[DefaultValue(0), DXCategory("Appearance"), Description("")]
		public int MaxLineCount {
			get { return maxLineCount; }
			set {
				if(maxLineCount == value) return;
				maxLineCount = value;
				OnPropertiesChanged();
			}
		}
		[DXCategory("Properties"), Description("")]
		public string Name { get; set; }
		void ResetName() {
			Name = string.Empty;
		}
		bool ShouldSerializeName() {
			return !string.IsNullOrEmpty(Name);
		}
		public TemplatedItemElement() {
			// Each new element takes its SVG palette provider data from the grid skin's
			// highlighted-item entry.
			SetSvgPalleteProviderData(SkinProductId.Grid, Skins.CommonSkins.SkinHighlightedItem);
		}
		protected override TileItemElement CreateTileItemElement() {
			return new TemplatedItemElement();
		}
		public override void Assign(TileItemElement src) {
			base.Assign(src);
			AssignExt(src);
		}
		public override void AssignWithoutDefault(TileItemElement src, bool assignText, bool assignImage) {
			base.AssignWithoutDefault(src, assignText, assignImage);
			AssignExt(src);
		}
		/// <summary>
		/// Copies only when the source is a TemplatedItemElement. FieldName is copied after the
		/// base copy of Text, so it can overwrite Text. Example: a source with Text "Hello" and
		/// FieldName "Price", assigned to an element with no FieldName, leaves Text "Price". If the
		/// target already had FieldName "Price", the setter returns early and Text stays "Hello".
		/// </summary>
		void AssignExt(TileItemElement obj) {
			TemplatedItemElement src = obj as TemplatedItemElement;
			if(src == null) return;
			FieldName = src.FieldName;
			ShowRealData = src.ShowRealData;
			TextVisible = src.TextVisible;
			ImageVisible = src.ImageVisible;
			MaxLineCount = src.MaxLineCount;
			Name = src.Name;
		}
		protected internal override string GetDisplayText() {
			// Real-data mode: the element's text, or null when it is hidden.
			if(ShowRealData) {
				return TextVisible ? Text : null;
			}
			// Design mode, checked in this order: an image-bound field shows no text; any other
			// bound field shows its FieldName even when TextVisible is false; an unbound element
			// shows Text unless it is hidden.
			if(DrawAsImageField) return string.Empty;
			if(DrawAsField) return FieldName;
			if(!TextVisible) return null;
			return Text;
		}
		protected internal override Image GetDisplayImage() {
			// Image-bound fields show the shared binding placeholder instead of their own image.
			if(DrawAsImageField) return TileTemplateEngine.ImgBindingImage;
			return base.GetDisplayImage();
		}
		/// <summary>
		/// Any non-empty FieldName counts as bound.
		/// </summary>
		protected internal bool DrawAsField { get { return !string.IsNullOrEmpty(FieldName); } }
		protected internal bool DrawAsImageField {
			get {
				// True only in design mode, for a bound element whose owner item has an
				// ItemTemplateOwner with a column named FieldName, and only when the default
				// editor for that column's type is a PictureEdit. Any missing link (no owner, no
				// template owner, no column or no editor) gives false.
				if(ShowRealData || !DrawAsField) return false;
				TemplatedItem elementOwner = GetOwnerItem() as TemplatedItem;
				if(elementOwner == null || elementOwner.ItemTemplateOwner == null) return false;
				var datacolumn = elementOwner.ItemTemplateOwner.Columns[FieldName];
				if(datacolumn == null) return false;
				var repItem = TileTemplateEngine.DefaultEditorsRepository.GetRepositoryItem(datacolumn.Type);
				if(repItem != null && string.Equals(repItem.EditorTypeName, "PictureEdit")) return true;
				return false;
			}
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public Utils.DefaultBoolean AnimateTransition {
			get { return base.AnimateTransition; }
			set { base.AnimateTransition = value; }
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public bool UseImageInTransition {
			get { return base.UseImageInTransition; }
			set { base.UseImageInTransition = value; }
		}
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		new public bool UseTextInTransition {
			get { return base.UseTextInTransition; }
			set { base.UseTextInTransition = value; }
		}
	}
}
