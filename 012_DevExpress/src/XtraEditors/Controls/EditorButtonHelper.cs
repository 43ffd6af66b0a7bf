/*
 * Picks a painter for editor buttons from a border style, or from the active look-and-feel when
 * the style is Default or not a BorderStyles value. All style-based overloads funnel into the
 * three-argument GetPainter. Skin, Windows XP and look-and-feel painters are created anew on each
 * call, while border-style painters come from one array per thread that is built on first use.
 */
namespace DevExpress.XtraEditors.Controls {
	using DevExpress.Utils.Drawing;
	using DevExpress.Utils;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.LookAndFeel;
	using System;
	using DevExpress.Skins;
	using DevExpress.Utils.WXPaint;
	using DevExpress.Skins.XtraForm;
	using DevExpress.XtraEditors.Registrator;
	public class EditorButtonHelper {
		/// <summary>
		/// ThreadStatic gives each thread its own array, so the lazy check in Painters runs once
		/// per thread rather than once per process.
		/// </summary>
		[ThreadStatic]
		static EditorButtonPainter[] painters;
		static EditorButtonPainter[] Painters {
			get {
				if(painters == null) CreatePainters();
				return painters;
			}
		}
		static void CreatePainters() {
			// Slots are indexed by each style's integer value, so the array length is the number
			// of enum values.
			EditorButtonHelper.painters = new EditorButtonPainter[Enum.GetValues(typeof(BorderStyles)).Length];
			EditorButtonHelper.painters[(int)BorderStyles.NoBorder] = new EditorButtonPainter(new NoBorderButtonObjectPainter());
			EditorButtonHelper.painters[(int)BorderStyles.Simple] = new EditorButtonPainter(new SimpleButtonObjectPainter());
			EditorButtonHelper.painters[(int)BorderStyles.Flat] = new EditorButtonPainter(new FlatButtonObjectPainter());
			EditorButtonHelper.painters[(int)BorderStyles.HotFlat] = new EditorButtonPainter(new HotFlatButtonObjectPainter());
			EditorButtonHelper.painters[(int)BorderStyles.UltraFlat] = new EditorButtonPainter(new UltraFlatButtonObjectPainter());
			EditorButtonHelper.painters[(int)BorderStyles.Style3D] = new EditorButtonPainter(new Style3DButtonObjectPainter());
			EditorButtonHelper.painters[(int)BorderStyles.Office2003] = new EditorButtonPainter(new Office2003ButtonObjectPainter());
			// The Default slot holds the in-bars Office2003 painter, which GetPainter returns for
			// editor buttons that ask for Office2003.
			EditorButtonHelper.painters[(int)BorderStyles.Default] = new EditorButtonPainter(new Office2003ButtonInBarsObjectPainter());
		}
		public static EditorButtonPainter GetPainter(BorderStyles style) {
			return GetPainter(style, null);
		}
		public static EditorButtonPainter GetPainter(object style, UserLookAndFeel lookAndFeel, bool editorButton) {
			// Any other object, such as a PaintStyles value, becomes null and takes the same path
			// as Default.
			BorderStyles? borderStyle = style is BorderStyles ? (BorderStyles)style : (BorderStyles?)null;
			if(borderStyle == null || borderStyle == BorderStyles.Default) {
				if(lookAndFeel == null) lookAndFeel = UserLookAndFeel.Default;
				ActiveLookAndFeelStyle activeStyle = lookAndFeel.ActiveStyle;
				if(activeStyle == ActiveLookAndFeelStyle.WindowsXP)
					return new WindowsXPEditorButtonPainter();
				if(activeStyle == ActiveLookAndFeelStyle.Skin) {
					var paintStyle = style as PaintStyles?;
					if(paintStyle == null)
						return new SkinEditorButtonPainter(lookAndFeel);												
					return new StyledSkinEditorButtonPainter(lookAndFeel, paintStyle.Value);
				}
				// Other active styles use the look-and-feel's own button painter. Only Office2003
				// falls through, with the style set so that the array lookup applies.
				if(activeStyle != ActiveLookAndFeelStyle.Office2003)
					return new EditorButtonPainter(lookAndFeel.Painter.Button);
				borderStyle = BorderStyles.Office2003;
			}
			if(lookAndFeel != null) {
				BorderStyles borderStyleNonNull = borderStyle.GetValueOrDefault();
				// An explicit NoBorder under a skin gets a skin painter instead of the plain
				// no-border one.
				if(borderStyleNonNull == BorderStyles.NoBorder && borderStyle.HasValue) {
					if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin)
						return new SkinEditorButtonPainter(lookAndFeel);
				}
			}
			// For example, editorButton true with Office2003 reads the Default slot.
			if(editorButton && borderStyle.GetValueOrDefault() == BorderStyles.Office2003)
				borderStyle = BorderStyles.Default;
			// borderStyle cannot be null here, because a null value either returned above or was
			// set to Office2003.
			return Painters[(int)borderStyle.Value];
		}
		public static EditorButtonPainter GetPainter(BorderStyles style, UserLookAndFeel lookAndFeel) {
			return GetPainter(style, lookAndFeel, false);
		}
		public static EditorButtonPainter GetPainter(object style, UserLookAndFeel lookAndFeel) {
			return GetPainter(style, lookAndFeel, false);
		}
		public static EditorButtonPainter GetPainter(GraphicsCache cache, Func<ISkinProvider, SkinEditorButtonPainter> createPainter = null) {
			// A cache with a skin name gets a skin painter from the given factory or the default
			// one. Otherwise the Default style is resolved through the default look-and-feel.
			if(cache != null && !string.IsNullOrEmpty(cache.ActiveSkinName)) {
				createPainter = createPainter ?? (x => new SkinEditorButtonPainter(x));
				return createPainter(cache);
			}
			return GetPainter(BorderStyles.Default);
		}
		public static EditorButtonPainter GetWindowsXPPainter() {
			if(WXPPainter.Default.ThemesEnabled)
				return new WindowsXPEditorButtonPainter();
			return GetPainter(BorderStyles.Flat);
		}
	}
}
