/*
 * Defines a header button for tab controls, built on EditorButton. Every constructor that passes a
 * kind forwards its arguments to the base, fixing the sixth argument to true and any shortcut to
 * KeyShortcut.Empty. Shortcut and IsLeft are hidden from the property grid and from designer
 * serialization. The button keeps a back-reference to its owning collection and caches its
 * position in it. Its image options are tied to the tab skin's header-button element.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using System.ComponentModel;
using DevExpress.XtraEditors.Controls;
using DevExpress.Skins;
namespace DevExpress.XtraTab.Buttons {
	[TypeConverter(typeof(EditorButtonTypeConverter))]
	public class CustomHeaderButton : EditorButton {
		/// <summary>
		/// Set only through SetCollection; the public Collection property is read-only.
		/// </summary>
		CustomHeaderButtonCollection collectionCore;
		[EditorButtonPreferredConstructor]
		public CustomHeaderButton() : base() { }
		[EditorButtonPreferredConstructor]
		public CustomHeaderButton(ButtonPredefines kind) : base(kind) { }
		public CustomHeaderButton(
ButtonPredefines kind, string caption, int width, bool enabled, bool visible, ImageLocation imageLocation, Image image, AppearanceObject appearance, string toolTip, object tag, SuperToolTip superTip, bool enableImageTransparency)
			: base(kind, caption, width, enabled, visible, true, imageLocation, image, KeyShortcut.Empty, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		[EditorButtonPreferredConstructor]
		public CustomHeaderButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, EditorButtonImageOptions imageOptions, AppearanceObject appearance, string toolTip, object tag, SuperToolTip superTip) : base(kind, caption, width, enabled, visible, true, imageOptions, KeyShortcut.Empty, appearance, toolTip, tag, superTip) { }
		[EditorButtonPreferredConstructor]
		public CustomHeaderButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, EditorButtonImageOptions imageOptions, AppearanceObject appearance, AppearanceObject appearanceHovered, AppearanceObject appearancePressed, AppearanceObject appearanceDisabled, string toolTip, object tag, SuperToolTip superTip) : base(kind, caption, width, enabled, visible, true, imageOptions, KeyShortcut.Empty, appearance, appearanceHovered, appearancePressed, appearanceDisabled, toolTip, tag, superTip, ToolTipAnchor.Default) { }
		#region Unusable Properties
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override KeyShortcut Shortcut {
			get { return base.Shortcut; }
			set { base.Shortcut = value; }
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool IsLeft {
			get { return base.IsLeft; }
			set { base.IsLeft = value; }
		}
		#endregion
		#region Custom - XtraTab specific members
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public new CustomHeaderButtonCollection Collection { 
			get { return collectionCore; }
        }
		internal void SetCollection(CustomHeaderButtonCollection collection) {
			collectionCore = collection;
            // Resetting the cached index to -1 makes Index look up the new position on its next
            // read.
            indexCore = -1;
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override int Index {
			get {
				// An index of -1 means unknown, so the lookup runs once and its result is cached.
				// For example, after SetCollection the first read calls IndexOf and stores 2, and
				// later reads return 2 until SetCollection runs again. With no collection the
				// value stays -1.
				if(indexCore == -1 && Collection != null)
					indexCore = Collection.IndexOf(this);
				return indexCore;
			}
		}
		#endregion
		protected override void InitAppearance(AppearanceObject appearance) {
			// A null appearance leaves the button's own Appearance as it is.
			if(appearance != null)
				Appearance.AssignInternal(appearance);
		}
		protected override void InitImageOptions(EditorButtonImageOptions imageOptions) {
			if(imageOptions != null) {
				// These two settings make button images resolve against the tab skin's
				// header-button element; null options are left untouched.
				imageOptions.ProductId = SkinProductId.Tab;
				imageOptions.ElementName = TabSkins.SkinTabHeaderButton;
			}
		}
	}
}
