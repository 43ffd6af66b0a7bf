/*
 * Builds the accessibility tree of the inner color pick control. The root list holds, in this
 * order: an optional automatic-color button, an optional theme caption and palette, the standard
 * caption and palette, an optional recent caption and palette, and an optional more-colors entry.
 * GetChildrenInfo and OnChildrenCountChanged read the same ShowAutomaticButton, ShowThemePalette,
 * ViewInfo.ShowRecentPalette and ShowMoreColors flags, so the declared counts match the objects
 * added. Each palette list holds a ColorItemAccessible per ColorItemInfo from the view info.
 * Bounds are looked up in ViewInfo.Rects by an InnerColorPickControlRect key, and every object
 * clears its control reference on Dispose.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.Accessibility;
using DevExpress.XtraEditors.Popup;

namespace DevExpress.XtraEditors.Accessibility {
#pragma warning disable 1591
	public class ColorPickAccessible : BaseControlAccessible {
		InnerColorPickControl ColorPickControl;
		public ColorPickAccessible(InnerColorPickControl innerColorPickControl) : base(innerColorPickControl) {
			ColorPickControl = innerColorPickControl;
		}
		public override Rectangle ClientBounds {
			get { return ColorPickControl?.ViewInfo.Bounds ?? Rectangle.Empty; }
		}
		protected override string GetName() {
			return "Color Pick";
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.List;
		}
		protected override ChildrenInfo GetChildrenInfo() {
			ChildrenInfo result = base.GetChildrenInfo();
			if(ColorPickControl == null)
				return result;
			if(ColorPickControl.ShowAutomaticButton)
				result["AutomaticButton"] = 1;
			if (ColorPickControl.ShowThemePalette) {
				// The 2 accounts for a GroupCaptionAccessible and a ThemeColorsAccessible, the
				// pair added together in OnChildrenCountChanged.
				result["ThemeColors"] = 2;
			}
			// The standard group is unconditional. With every option on, this adds 1+2+2+2+1 = 8
			// entries to the base result; with every option off, it adds 2.
			result["StandardColors"] = 2;
			if (ColorPickControl.ViewInfo.ShowRecentPalette) {
				result["RecentColors"] = 2;
			}
			if(ColorPickControl.ShowMoreColors)
				result["ShowMore"] = 1;
			return result;
		}
		protected override void OnChildrenCountChanged() {
			if(ColorPickControl == null)
				return;
			// The base children are added first, so they come before the button and groups
			// appended below.
			base.OnChildrenCountChanged();
			if(ColorPickControl.ShowAutomaticButton)
				AddChild(new AutomaticColorButtonAccessible(ColorPickControl));
			if (ColorPickControl.ShowThemePalette) {
				// A group's caption and its color list are separate siblings, and the caption is
				// added before its list.
				AddChild(new GroupCaptionAccessible(ColorPickControl, InnerColorPickControlRect.ThemeGroupCaptionBounds));
				AddChild(new ThemeColorsAccessible(ColorPickControl));
			}
			AddChild(new GroupCaptionAccessible(ColorPickControl, InnerColorPickControlRect.StandardGroupCaptionBounds));
			AddChild(new StandardColorsAccessible(ColorPickControl));
			// Recent visibility is read from the view info rather than the control, both here and
			// in GetChildrenInfo.
			if (ColorPickControl.ViewInfo.ShowRecentPalette) {
				AddChild(new GroupCaptionAccessible(ColorPickControl, InnerColorPickControlRect.RecentGroupCaptionBounds));
				AddChild(new RecentColorsAccessible(ColorPickControl));
			}
			if (ColorPickControl.ShowMoreColors) {
				AddChild(new MoreColorsAccessible(ColorPickControl));
			}
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
		}
	}
	public class AutomaticColorButtonAccessible : BaseAccessible {
		InnerColorPickControl ColorPickControl;
		public AutomaticColorButtonAccessible(InnerColorPickControl colorPickControl) {
			ColorPickControl = colorPickControl;
		}
		public override Rectangle ClientBounds {
			// Uses the automatic-button entry of ViewInfo.Rects, and returns an empty rectangle
			// once the control reference is cleared.
			get { return ColorPickControl?.ViewInfo.Rects[InnerColorPickControlRect.AutomaticButtonBounds] ?? Rectangle.Empty; }
		}
		protected override string GetName() {
			// Unlike the color items, there is no fallback to the base name, so the name is null
			// after disposal.
			return ColorPickControl?.ViewInfo.GetAutomaticColorButtonCaption();
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.OutlineButton;
		}
		protected override string GetDefaultAction() {
			return "Click";
		}
		protected override void DoDefaultAction() {
			if(ColorPickControl != null) {
				// The automatic color is applied before the click notification is raised with
				// empty event args.
				ColorPickControl.ApplyAutomaticColor();
				ColorPickControl.OnAutomaticButtonClick(EventArgs.Empty);
			}
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
		}
	}

	public class RecentColorsAccessible : BaseAccessible {
		InnerColorPickControl ColorPickControl;
		public RecentColorsAccessible(InnerColorPickControl colorPickControl) {
			ColorPickControl = colorPickControl;
		}
		public override Rectangle ClientBounds {
			get { return ColorPickControl?.ViewInfo.Rects[InnerColorPickControlRect.RecentGroupContentBounds] ?? Rectangle.Empty; }
		}
		protected override string GetName() {
			return ColorPickControl?.ViewInfo.GetRecentPaletteCaption();
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.List;
		}
		protected override ChildrenInfo GetChildrenInfo() {
			if(ColorPickControl != null) {
				ChildrenInfo result = new ChildrenInfo();
				// The reported count comes from the control's RecentColors collection. The
				// children are created from the view info's RecentItems.
				result["Colors"] = ColorPickControl.RecentColors.Count;
				return result;
			}
			return base.GetChildrenInfo();
		}
		protected override void OnChildrenCountChanged() {
			if(ColorPickControl == null)
				return;
			// Each recent item becomes a ColorItemAccessible bound to this control, so its default
			// action sets SelectedColor.
			foreach(ColorItemInfo color in ColorPickControl.ViewInfo.RecentItems)
				AddChild(new ColorItemAccessible(ColorPickControl, color));
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
		}
	}

	public class ThemeColorsAccessible : BaseAccessible {
		InnerColorPickControl ColorPickControl;
		public ThemeColorsAccessible(InnerColorPickControl colorPickControl) {
			ColorPickControl = colorPickControl;
		}
		public override Rectangle ClientBounds {
			get { return ColorPickControl?.ViewInfo.Rects[InnerColorPickControlRect.ThemeGroupContentBounds] ?? Rectangle.Empty; }
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.List;
		}
		protected override string GetName() {
			return ColorPickControl?.ViewInfo.GetThemePaletteCaption();
		}
		protected override ChildrenInfo GetChildrenInfo() {
			if(ColorPickControl != null) {
				ChildrenInfo result = new ChildrenInfo();
				// The count comes from ThemeColors, while the children come from
				// ViewInfo.ThemeItems.
				result["Colors"] = ColorPickControl.ThemeColors.Count;
				return result;
			}
			return base.GetChildrenInfo();
		}
		protected override void OnChildrenCountChanged() {
			if(ColorPickControl == null)
				return;
			foreach(ColorItemInfo color in ColorPickControl.ViewInfo.ThemeItems)
				AddChild(new ColorItemAccessible(ColorPickControl, color));
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
		}
	}

	public class StandardColorsAccessible : BaseAccessible {
		InnerColorPickControl ColorPickControl;
		public StandardColorsAccessible(InnerColorPickControl colorPickControl) {
			ColorPickControl = colorPickControl;
		}
		public override Rectangle ClientBounds {
			get { return ColorPickControl?.ViewInfo.Rects[InnerColorPickControlRect.StandardGroupContentBounds] ?? Rectangle.Empty; }
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.List;
		}
		protected override string GetName() {
			return ColorPickControl?.ViewInfo.GetStandardPaletteCaption();
		}
		protected override ChildrenInfo GetChildrenInfo() {
			if(ColorPickControl != null) {
				ChildrenInfo result = new ChildrenInfo();
				// The count comes from StandardColors, while the children come from
				// ViewInfo.StandardItems.
				result["Colors"] = ColorPickControl.StandardColors.Count;
				return result;
			}
			return base.GetChildrenInfo();
		}
		protected override void OnChildrenCountChanged() {
			if(ColorPickControl == null)
				return;
			foreach(ColorItemInfo color in ColorPickControl.ViewInfo.StandardItems)
				AddChild(new ColorItemAccessible(ColorPickControl, color));
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
		}
	}
	/// <summary>
	/// Typed against InnerColorPickControlBase so that the matrix accessible and the palette lists
	/// of the pick control can both create it.
	/// </summary>
	public class ColorItemAccessible : BaseAccessible {
		ColorItemInfo ItemInfo;
		InnerColorPickControlBase ColorPickControl;
		public ColorItemAccessible(InnerColorPickControlBase colorPickControl, ColorItemInfo color) {
			ColorPickControl = colorPickControl;
			ItemInfo = color;
		}
		public override Rectangle ClientBounds {
			// The bounds come straight from the item info rather than from the view info
			// rectangles.
			get { return ItemInfo?.Bounds ?? Rectangle.Empty; }
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.ListItem;
		}
		protected override string GetName() {
			if(ItemInfo == null) return base.GetName();
			// The name is the known name of the item's color as returned by KnownColorsUtil.
			return KnownColorsUtil.GetColorName(ItemInfo.Color);
		}
		protected override string GetDefaultAction() {
			return "Click";
		}
		protected override void DoDefaultAction() {
			if(ColorPickControl != null) {
				// The default action only assigns the item's color to SelectedColor; no index or
				// click event is involved.
				ColorPickControl.SelectedColor = ItemInfo.Color;
			}
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
			ItemInfo = null;
		}
	}
	public class GroupCaptionAccessible : BaseAccessible {
		InnerColorPickControl ColorPickControl;
		/// <summary>
		/// This key selects both the caption text in GetName and the rectangle in ClientBounds.
		/// </summary>
		InnerColorPickControlRect controlRect;
		public GroupCaptionAccessible(InnerColorPickControl colorPickControl, InnerColorPickControlRect captionBounds) {
			ColorPickControl = colorPickControl;
			this.controlRect = captionBounds;
		}
		protected override string GetName() {
			if(ColorPickControl == null) return base.GetName();
			// Only the three caption keys map to text. Any other key falls back to the base name,
			// yet its bounds are still read from Rects.
			switch(this.controlRect) {
				case InnerColorPickControlRect.StandardGroupCaptionBounds:
					return ColorPickControl?.ViewInfo.GetStandardPaletteCaption();
				case InnerColorPickControlRect.ThemeGroupCaptionBounds:
					return ColorPickControl?.ViewInfo.GetThemePaletteCaption();
				case InnerColorPickControlRect.RecentGroupCaptionBounds:
					return ColorPickControl?.ViewInfo.GetRecentPaletteCaption();
				default:
					return base.GetName();
			}
		}
		protected override System.Windows.Forms.AccessibleRole GetRole() {
			return System.Windows.Forms.AccessibleRole.StaticText;
		}
		public override Rectangle ClientBounds {
			get {
				return ColorPickControl?.ViewInfo.Rects[this.controlRect] ?? Rectangle.Empty;
			}
		}
		public override void Dispose() {
			base.Dispose();
			ColorPickControl = null;
		}
	}
#pragma warning restore 1591
}
