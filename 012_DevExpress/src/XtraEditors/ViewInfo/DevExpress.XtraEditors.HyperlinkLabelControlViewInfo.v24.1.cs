/*
 * Builds the display text, colors and underlining for a hyperlink label before it is drawn.
 * DisplayText wraps the owner's text in an href tag unless the text already holds a link, and
 * caches the result in HyperLinkText. UpdatePaintAppearance settles the hotkey prefix and then
 * calls UpdateStringInfoAppearance, which lays the string out again through
 * CalculateHyperlinkString. CalculateHyperlinkString sets the base link color and underline from
 * UnderlineLinks, then recolors the link under the mouse with the state color from
 * GetHyperLinkColor. Each color property prefers a value set on the owner's appearance, then a
 * skin color, then a fixed color.
 */
namespace DevExpress.XtraEditors.ViewInfo {
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.XtraEditors;
    using DevExpress.Utils;
    using DevExpress.Utils.Text;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.Skins;
    using DevExpress.LookAndFeel;
    using DevExpress.Data.Utils.Registry;
    using System.Collections.Generic;
	
	public class HyperlinkLabelControlViewInfo : LabelControlViewInfo {
		public HyperlinkLabelControlViewInfo(BaseStyleControl control) : base(control) { }
		internal string HyperLinkText { get; set; }
		public override string DisplayText {
			get {
				// With no owner control there is no text, and the cache is left unset.
				if(OwnerControl == null) return null;
				if(HyperLinkText == null) {
					// The text is parsed with the paint appearance only to see whether it already
					// holds a link block, so "Click" becomes "<href>Click</href>" while text that
					// already has a link is kept as it is. While HyperLinkText stays non-null,
					// this parse is skipped.
					List<DevExpress.Utils.Text.Internal.StringBlock> blocks = StringPainter.Default.Parse(PaintAppearance, base.DisplayText);
					if(blocks.Find(block => block.Type == DevExpress.Utils.Text.Internal.StringBlockType.BeginLink) != null)
						HyperLinkText = base.DisplayText;
					else HyperLinkText = "<href>" + base.DisplayText + "</href>";
				}
				return HyperLinkText;
			}
		}
		protected override LabelControlAppearanceObject CreateAppearance() { 
			return new HyperlinkLabelControlAppearanceObject();
		}
		public override void UpdatePaintAppearance() {
			base.UpdatePaintAppearance();
			// Only a Default prefix is resolved here: Show when there is no owner or the owner
			// uses mnemonics, otherwise None. A prefix set explicitly is left alone.
			if(PaintAppearance.TextOptions.HotkeyPrefix == HKeyPrefix.Default) {
				if(OwnerControl == null || OwnerControl.UseMnemonic)
					PaintAppearance.TextOptions.HotkeyPrefix = HKeyPrefix.Show;
				else
					PaintAppearance.TextOptions.HotkeyPrefix = HKeyPrefix.None;
			}
			// The appearance may have just changed, so the string layout and link colors are
			// calculated again.
			UpdateStringInfoAppearance();
		}
		/// <summary>
		/// Holds the link behavior read from system settings, queried once on the first
		/// SystemDefault lookup and reused afterwards.
		/// </summary>
		private LinkBehavior? SystemLinkBehavior { get; set; }
		protected override bool UnderlineLinks {
			get {
				if(HyperLinkOwner == null) return false;
				LinkBehavior behavior = HyperLinkOwner.LinkBehavior;
				if(behavior == LinkBehavior.SystemDefault) {
					if(!SystemLinkBehavior.HasValue)
						SystemLinkBehavior = DXSystemSettings.GetIELinkBehavior();
					behavior = SystemLinkBehavior.Value;
				}
				// A SystemDefault setting has already been replaced by the system value by this
				// point.
				if(behavior == LinkBehavior.AlwaysUnderline)
					return true;
				if(behavior == LinkBehavior.NeverUnderline)
					return false;
				if(behavior == LinkBehavior.HoverUnderline) {
					// Without a layout, a window handle or a non-Normal state, the mouse cannot be
					// over a link, so no underline is drawn.
					if(StringInfo == null || !HyperLinkOwner.IsHandleCreated || State == ObjectState.Normal)
						return false;
					Point pt = HyperLinkOwner.PointToClient(Control.MousePosition);
					// Turns the client mouse point into string-layout coordinates by removing the
					// shift between TextRect and the layout's original bounds. For example,
					// TextRect.X 10, OriginalBounds.X 0 and mouse X 25 give 15.
					pt.X = pt.X - (TextRect.X - StringInfo.OriginalBounds.X);
					pt.Y = pt.Y - (TextRect.Y - StringInfo.OriginalBounds.Y);
					return StringInfo.GetLinkByPoint(pt) != null;
				}
				return base.UnderlineLinks;
			}
		}
		public override bool AllowHtmlString {
			get {
				return true;
			}
		}
		/// <summary>
		/// Order of precedence: disabled, then pressed (left button down over the label), then
		/// hovered, then visited, then the plain link color.
		/// </summary>
		protected override Color GetHyperLinkColor() {
			if(!HyperLinkOwner.Enabled)
				return DisabledColor;
			if(Control.MouseButtons == MouseButtons.Left && IsMouseHere()) return PressedColor;
			if(IsMouseHere()) {
				// A hovered link color is used only when it is enabled and not empty; otherwise
				// the owner's link color or LinkColor is used.
				if(HyperLinkOwner.AppearanceHovered.Options.UseLinkColor) {
					if(!HyperLinkOwner.AppearanceHovered.LinkColor.IsEmpty)
						return HyperLinkOwner.AppearanceHovered.LinkColor;
				}
				return HyperLinkOwner.Appearance.Options.UseLinkColor ? HyperLinkOwner.Appearance.LinkColor : LinkColor;
			}
			if(HyperLinkOwner.LinkVisited) return VisitedColor;
			return LinkColor;
		}
		/// <summary>
		/// Tests the whole client rectangle rather than the link area. Without a handle the mouse
		/// position cannot be mapped, so the result is false.
		/// </summary>
		bool IsMouseHere() {
			if(HyperLinkOwner.IsHandleCreated)
				return ClientRect.Contains(HyperLinkOwner.PointToClient(Control.MousePosition));
			return false;
		}
		protected override void UpdateStringInfoAppearance() {
			if(StringInfo == null) return;
			// Graphics are added only when none are present, and in that case the finally block
			// releases them.
			bool releaseGraphics = GInfo.Graphics == null;
			if(releaseGraphics) GInfo.AddGraphics(null, OwnerControl?.ScaleDPI);
			try {
				// Vertical auto-size needs wrapped text to grow in height, so a Default wrap is
				// turned into Wrap. This change stays on the paint appearance.
				if(OwnerControl.RealAutoSizeMode == LabelAutoSizeMode.Vertical && PaintAppearance.TextOptions.WordWrap == WordWrap.Default)
					PaintAppearance.TextOptions.WordWrap = WordWrap.Wrap;
				if(StringInfo != null && GInfo.Graphics != null) {
					VertAlignment valign = PaintAppearance.TextOptions.VAlignment;
					// Layout is calculated against the top edge, and the caller's vertical
					// alignment is put back once the calculation is done.
					PaintAppearance.TextOptions.VAlignment = VertAlignment.Top;
					// The bounds come from the previous StringInfo, so a layout must already
					// exist, which the null check above ensures.
					StringCalculateArgs args = new StringCalculateArgs(GInfo.Cache, PaintAppearance, DisplayText, StringInfo.Bounds, GetHtmlDrawContext());
					args.AllowBaselineAlignment = false;
					StringInfo = CalculateHyperlinkString(args);
					IsCropped = StringInfo.IsCropped;
					PaintAppearance.TextOptions.VAlignment = valign;
				}
			} finally {
				if(releaseGraphics) GInfo.ReleaseGraphics();
			}
		}
		/// <summary>
		/// Disabled owners get the disabled color as the base color. UpdateActiveHyperlinkColor
		/// then overrides the color of the link at the mouse point.
		/// </summary>
		protected override StringInfo CalculateHyperlinkString(StringCalculateArgs e) {
			Color refColor = (OwnerControl == null || OwnerControl.Enabled) ? LinkColor : DisabledColor;
			e.HyperlinkSettings = new HyperlinkSettings() { Color = refColor, Underline = UnderlineLinks };
			StringInfo info = StringPainter.Default.Calculate(e);
			UpdateActiveHyperlinkColor(info);
			return info;
		}
		void UpdateActiveHyperlinkColor(StringInfo stringInfo) {
			// Needs a handle to map the mouse position; otherwise the base colors set by the
			// caller are kept.
			if(stringInfo == null || OwnerControl == null || !OwnerControl.IsHandleCreated) return;
			Point absRef = OwnerControl.PointToClient(Control.MousePosition);
			stringInfo.SetLinkColor(absRef, GetHyperLinkColor());
		}
		/// <summary>
		/// Casts the owner to HyperlinkLabelControl. An owner of another type makes this cast
		/// throw.
		/// </summary>
		protected DevExpress.XtraEditors.HyperlinkLabelControl HyperLinkOwner {
			get {
				return (DevExpress.XtraEditors.HyperlinkLabelControl)OwnerControl;
			}
		}
		/// <summary>
		/// Without a skin the color is blue. With a skin, the skin's hyperlink color is used, and
		/// blue is used when that color is missing or empty.
		/// </summary>
		protected virtual Color DefaultLinkColor {
			get {
				if(this.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin) return Color.Blue;
				Color color = EditorsSkins.GetSkin(LookAndFeel.ActiveLookAndFeel).Colors.GetColor(EditorsSkins.SkinHyperlinkTextColor, Color.Blue);
				if(color.IsEmpty) color = Color.Blue;
				return color;
			}
		}
		protected virtual Color DefaultLinkVisitedColor {
			get {
				if(this.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin) return Color.Purple;
				Color color = EditorsSkins.GetSkin(LookAndFeel.ActiveLookAndFeel).Colors.GetColor(EditorsSkins.SkinHyperlinkTextColorVisited, Color.Purple);
				if(color.IsEmpty) color = Color.Purple;
				return color;
			}
		}
		protected virtual Color DefaultLinkPressedColor {
			get {
				if(this.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin) return Color.Red;
				Color color = EditorsSkins.GetSkin(LookAndFeel.ActiveLookAndFeel).Colors.GetColor(EditorsSkins.SkinHyperlinkTextColorPressed, Color.Red);
				if(color.IsEmpty) color = Color.Red;
				return color;
			}
		}
		protected virtual Color DefaultLinkDisabledColor {
			get {
				// The skinned value is the skin's version of the system gray-text color.
				if(this.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin) return SystemColors.GrayText;
				return DevExpress.Skins.EditorsSkins.GetSkin(LookAndFeel.ActiveLookAndFeel).GetSystemColor(SystemColors.GrayText);
			}
		}
		/// <summary>
		/// An owner link color counts only when UseLinkColor is set and the color is not empty.
		/// </summary>
		protected internal override Color LinkColor {
			get {
				if(HyperLinkOwner.Appearance.Options.UseLinkColor) {
					if(!HyperLinkOwner.Appearance.LinkColor.IsEmpty)
						return HyperLinkOwner.Appearance.LinkColor;
				}
				return DefaultLinkColor;
			}
		}
		/// <summary>
		/// Checks the owner's PressedColor, then the pressed appearance's link color, then its fore
		/// color. Unlike the other color properties, none of these is checked for an empty color.
		/// </summary>
		protected virtual Color PressedColor {
			get {
				if(HyperLinkOwner.Appearance.Options.UsePressedColor)
					return HyperLinkOwner.Appearance.PressedColor;
				if(HyperLinkOwner.AppearancePressed.Options.UseLinkColor)
					return HyperLinkOwner.AppearancePressed.LinkColor;
				if(HyperLinkOwner.AppearancePressed.Options.UseForeColor)
					return HyperLinkOwner.AppearancePressed.ForeColor;
				return DefaultLinkPressedColor;
			}
		}
		protected virtual Color VisitedColor {
			get {
				if(HyperLinkOwner.Appearance.Options.UseVisitedColor) {
					if(!HyperLinkOwner.Appearance.VisitedColor.IsEmpty)
						return HyperLinkOwner.Appearance.VisitedColor;
				}
				return DefaultLinkVisitedColor;
			}
		}
		protected virtual Color DisabledColor {
			get {
				if(HyperLinkOwner.Appearance.Options.UseDisabledColor) {
					if(!HyperLinkOwner.Appearance.DisabledColor.IsEmpty)
						return HyperLinkOwner.Appearance.DisabledColor;
				}
				return DefaultLinkDisabledColor;
			}
		}
	}
}
