/*
 * Builds drawing state for a split drop-down button, and provides a list type for editor-button
 * drawing state. DropDownButtonObjectInfoArgs owns two child info objects, a glyph part and an
 * arrow part, and sets itself as the parent of both. Copying, comparing, offsetting and cache
 * assignment are forwarded to both children so they stay in step with the outer state.
 * EditorButtonObjectCollection keeps button info objects in order, finds one by point or by
 * button, totals their widths, and offsets or resets all of them together.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Registrator;
using DevExpress.Utils.Gesture;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Controls;
namespace DevExpress.XtraEditors.ViewInfo {
	public class DropDownButtonObjectInfoArgs : EditorButtonObjectInfoArgs {
		DropDownButtonViewInfo viewInfo;
		EditorButtonObjectInfoArgs arrowButtonInfo;
		EditorButtonObjectInfoArgs baseButtonInfo;
		/// <summary>
		/// Each child button here is new and copies no appearance from the outer button.
		/// </summary>
		public DropDownButtonObjectInfoArgs(DropDownButtonViewInfo viewInfo, EditorButton button, AppearanceObject style) : base(button, style) {
			this.viewInfo = viewInfo;
			baseButtonInfo = new EditorButtonObjectInfoArgs(new EditorButton(ButtonPredefines.Glyph), style);
			arrowButtonInfo = new EditorButtonObjectInfoArgs(new EditorButton(ButtonPredefines.Plus), style);
			// Only the glyph part is marked as not built-in; the arrow part keeps whatever BuiltIn
			// value its own constructor gives it.
			baseButtonInfo.BuiltIn = false;
			baseButtonInfo.ParentButtonInfo = arrowButtonInfo.ParentButtonInfo = this;
		}
		/// <summary>
		/// Unlike the other constructor, each child button copies the outer button's appearance, so
		/// both parts start with the same look.
		/// </summary>
		public DropDownButtonObjectInfoArgs(GraphicsCache cache, DropDownButtonViewInfo viewInfo, EditorButton button, AppearanceObject backStyle) : base(cache, button, backStyle) {
			this.viewInfo = viewInfo;
			SetAppearance(button.Appearance);
			EditorButton baseButton = new EditorButton(ButtonPredefines.Glyph); 
			EditorButton arrowButton = new EditorButton(ButtonPredefines.Plus); 
			baseButton.Appearance.Assign(button.Appearance);
			arrowButton.Appearance.Assign(button.Appearance);
			baseButtonInfo = new EditorButtonObjectInfoArgs(baseButton, backStyle);
			arrowButtonInfo = new EditorButtonObjectInfoArgs(arrowButton, backStyle);
			baseButtonInfo.BuiltIn = false;
			baseButtonInfo.ParentButtonInfo = arrowButtonInfo.ParentButtonInfo = this;
		}
		/// <summary>
		/// The child infos are assigned in place rather than replaced, so the ParentButtonInfo
		/// links set in the constructor stay intact. A source of any other type copies only the
		/// base state.
		/// </summary>
		public override void Assign(ObjectInfoArgs info) {
			base.Assign(info);
			DropDownButtonObjectInfoArgs src = info as DropDownButtonObjectInfoArgs;
			if(src != null) {
				baseButtonInfo.Assign(src.baseButtonInfo);
				arrowButtonInfo.Assign(src.arrowButtonInfo);
				viewInfo = src.ViewInfo;
			}
		}
		/// <summary>
		/// This is equal only when the base state matches, the other object is also a drop-down
		/// info, and both parts compare equal. A plain EditorButtonObjectInfoArgs never matches.
		/// </summary>
		public override bool Compare(EditorButtonObjectInfoArgs info) {
			if(!base.Compare(info))
				return false;
			DropDownButtonObjectInfoArgs info1 = info as DropDownButtonObjectInfoArgs;
			if(info1 == null)
				return false;
			return BaseButtonInfo.Compare(info1.BaseButtonInfo) &&
				ArrowButtonInfo.Compare(info1.ArrowButtonInfo);
		}
		/// <summary>
		/// The copy is built with the cache-less constructor and a null appearance.
		/// </summary>
		protected override EditorButtonObjectInfoArgs CreateInstance() {
			return new DropDownButtonObjectInfoArgs(ViewInfo, Button, null);
		}
		/// <summary>
		/// Both parts move by the same offset as the outer bounds, so they keep their relative
		/// positions.
		/// </summary>
		public override void OffsetContent(int x, int y) {
			base.OffsetContent(x, y);
			BaseButtonInfo.OffsetContent(x, y);
			ArrowButtonInfo.OffsetContent(x, y);
		}
		/// <summary>
		/// Setting the cache also passes it to both parts, so the whole button draws with one
		/// cache.
		/// </summary>
		public override DevExpress.Utils.Drawing.GraphicsCache Cache {
			get {
				return base.Cache;
			}
			set {
				base.Cache = value;
				BaseButtonInfo.Cache = value;
				ArrowButtonInfo.Cache = value;
			}
		}
		public virtual EditorButton BaseButton { get { return BaseButtonInfo.Button; } }
		public virtual EditorButton ArrowButton { get { return ArrowButtonInfo.Button; } }
		public virtual EditorButtonObjectInfoArgs ArrowButtonInfo { get { return arrowButtonInfo; } }
		public virtual EditorButtonObjectInfoArgs BaseButtonInfo { get { return baseButtonInfo; } }
		/// <summary>
		/// The getter always reports false. The setter stores the value only on the two parts.
		/// </summary>
		public override bool FillBackground {
			get { return false; }
			set { BaseButtonInfo.FillBackground = ArrowButtonInfo.FillBackground = value; }
		}
		/// <summary>
		/// The getter always reports true, while the setter passes the value only to the two parts.
		/// </summary>
		public override bool Transparent { 
			get { return true; }
			set { BaseButtonInfo.Transparent = ArrowButtonInfo.Transparent = value; }
		}
		public DropDownButtonViewInfo ViewInfo { get { return viewInfo; } }
	}
	public class EditorButtonObjectCollection : System.Collections.CollectionBase, System.Collections.Generic.IEnumerable<EditorButtonObjectInfoArgs> {
		public EditorButtonObjectCollection() { }
		/// <summary>
		/// Clears this collection, then adds a Clone of each source item in order. An empty source
		/// leaves this collection empty.
		/// </summary>
		protected internal virtual void Assign(EditorButtonObjectCollection collection) {
			Clear();
			for(int i = 0; i < collection.Count; i++) {
				Add(collection[i].Clone());
			}
		}
		/// <summary>
		/// Order matters. The counts must be equal and each item must Compare equal to the one at
		/// the same index, so the same items in a different order are unequal.
		/// </summary>
		public virtual bool Compare(EditorButtonObjectCollection collection) {
			if(Count != collection.Count) return false;
			for(int i = 0; i < Count; i++) {
				if(!this[i].Compare(collection[i])) return false;
			}
			return true;
		}
		public EditorButtonObjectInfoArgs this[int index] { get { return List[index] as EditorButtonObjectInfoArgs; } }
		protected internal void Insert(int index, EditorButtonObjectInfoArgs info) { List.Insert(index, info); }
		public virtual int Add(EditorButtonObjectInfoArgs info) { return List.Add(info); }
		/// <summary>
		/// Adds up the widths of the items' bounds. For example, widths 16 and 20 give 36, and an
		/// empty collection gives 0.
		/// </summary>
		public virtual int Width {
			get {
				int res = 0;
				for(int n = 0; n < Count; n++) {
					res += this[n].Bounds.Width;
				}
				return res;
			}
		}
		/// <summary>
		/// Returns the first item, in list order, whose bounds contain p, or null if none does.
		/// Where bounds overlap, the earlier item wins.
		/// </summary>
		public virtual EditorButtonObjectInfoArgs this[Point p] { 
			get {
				foreach(EditorButtonObjectInfoArgs info in this) {
					if(info.Bounds.Contains(p)) return info;
				}
				return null;
			}
		}
		/// <summary>
		/// Matches the Button with ==, returning the first match or null.
		/// </summary>
		public virtual EditorButtonObjectInfoArgs this[EditorButton button] {
			get {
				foreach(EditorButtonObjectInfoArgs info in this) {
					if(info.Button == button) return info;
				}
				return null;
			}
		}
		public virtual void SetCache(DevExpress.Utils.Drawing.GraphicsCache cache) {
			for(int i = 0; i < Count; i++) this[i].Cache = cache;
		}
		public virtual void ResetState() {
			for(int i = 0; i < Count; i++) {
				this[i].State = DevExpress.Utils.Drawing.ObjectState.Normal;
			}
		}
		public virtual void Offset(int x, int y) {
			for(int i = 0; i < Count; i++) this[i].OffsetContent(x, y);
		}
		/// <summary>
		/// Gives generic callers a typed enumerator that walks List in order.
		/// </summary>
		System.Collections.Generic.IEnumerator<EditorButtonObjectInfoArgs> System.Collections.Generic.IEnumerable<EditorButtonObjectInfoArgs>.GetEnumerator() {
			foreach(EditorButtonObjectInfoArgs info in List) yield return info;
		}
	}
}
