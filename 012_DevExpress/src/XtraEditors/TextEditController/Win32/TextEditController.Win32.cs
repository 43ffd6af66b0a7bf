/*
 * Provides Win32 text-rendering support. It holds a Uniscribe script cache handle, the Uniscribe
 * ScriptStringAnalyse flag values, edit-control style constants, and two per-thread caches keyed
 * weakly on Font objects. GDIFontHandle caches HFONT handles produced by Font.ToHfont.
 * GDIFontMetrics caches TEXTMETRIC data and exposes height, leading and average width. Disposing a
 * metrics entry purges the handle cached for its font and removes the entry from its own cache.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
namespace DevExpress.XtraEditors.TextEditController.Win32 {
	/// <summary>
	/// Clear passes this struct by ref to ScriptFreeCache, so it must be called on the stored
	/// instance; calling it on a copy leaves the original field as it was.
	/// </summary>
	struct SCRIPT_CACHE {
		IntPtr cache;
		public void Clear() {
			Uniscribe.ScriptFreeCache(ref this);
		}
	}
	public class SSA_FLAGS {
		public static int SSA_PASSWORD = 0x00000001;
		public static int SSA_TAB = 0x00000002;
		public static int SSA_CLIP = 0x00000004;
		public static int SSA_FIT = 0x00000008;
		public static int SSA_DZWG = 0x00000010;
		public static int SSA_FALLBACK = 0x00000020;
		public static int SSA_BREAK = 0x00000040;
		public static int SSA_GLYPHS = 0x00000080;
		public static int SSA_RTL = 0x00000100;
		public static int SSA_GCP = 0x00000200;
		public static int SSA_HOTKEY = 0x00000400;
		public static int SSA_METAFILE = 0x00000800;
		public static int SSA_LINK = 0x00001000;
		public static int SSA_HIDEHOTKEY = 0x00002000;
		public static int SSA_HOTKEYONLY = (SSA_HOTKEY | SSA_HIDEHOTKEY);
		public static int SSA_FULLMEASURE = 0x04000000;
		public static int SSA_LPKANSIFALLBACK = 0x08000000;
		public static int SSA_PIDX = 0x10000000;
		public static int SSA_LAYOUTRTL = 0x20000000;
		public static int SSA_DONTGLYPH = 0x40000000;
		/// <summary>
		/// The unchecked cast is needed because 0x80000000 is outside int's range; it yields
		/// int.MinValue.
		/// </summary>
		public static int SSA_NOKASHIDA = unchecked((int)0x80000000);
	}
	sealed partial class GDIFontHandle : IDisposable {
		/// <summary>
		/// The hash is taken at construction, so it stays stable after the font is collected. A key
		/// whose font is gone equals no key, not even itself.
		/// </summary>
		sealed class WeakKey : IEquatable<WeakKey> {
			readonly WeakReference<Font> fontRef;
			readonly int fontHash;
			public WeakKey(Font font) {
				fontRef = new WeakReference<Font>(font);
				fontHash = HashCodeHelper.GetHashCode(font);
			}
			public Font GetFont() {
				return fontRef.TryGetTarget(out Font font) ? font : null;
			}
			public bool Equals(WeakKey other) {
				// Fonts are compared with ==, which for Font is reference equality, so
				// equal-looking but separate Font instances get separate entries.
				return fontRef.TryGetTarget(out Font thisFont) && other.fontRef.TryGetTarget(out Font otherFont) && thisFont == otherFont;
			}
			public sealed override bool Equals(object obj) { return obj is WeakKey && Equals(obj as WeakKey); }
			public sealed override int GetHashCode() { return fontHash; }
		}
		readonly WeakKey key;
		IntPtr fontHandle;
		[ThreadStatic]
		static Dictionary<WeakKey, GDIFontHandle> handlesCache;
		GDIFontHandle(Font font, WeakKey key) {
			this.key = key;
			this.fontHandle = font != null ? font.ToHfont() : IntPtr.Zero;
		}
		~GDIFontHandle() {
			Dispose();
		}
		/// <summary>
		/// A new key is built on each call, but it matches an existing entry whenever the same Font
		/// instance is still alive, so repeated calls return one handle.
		/// </summary>
		public static IntPtr GetOrCreate(Font font) {
			handlesCache = handlesCache ?? new Dictionary<WeakKey, GDIFontHandle>();
			var key = new WeakKey(font);
			var fontMetrics = Create(font, key);
			return fontMetrics.fontHandle;
		}
		static GDIFontHandle Create(Font font, WeakKey key) {
			GDIFontHandle result;
			if(!handlesCache.TryGetValue(key, out result))
				handlesCache.Add(key, result = new GDIFontHandle(font, key));
			return result;
		}
		static GDIFontHandle Release(WeakKey key) {
			GDIFontHandle result;
			if(handlesCache.TryGetValue(key, out result))
				handlesCache.Remove(key);
			return result;
		}
		internal static void Purge(Font font) {
			// Returns quietly when the font is null or this thread has never cached a handle;
			// otherwise the entry is removed before it is disposed.
			if(font == null || handlesCache == null) return;
			var key = new WeakKey(font);
			GDIFontHandle result = Release(key);
			result?.Dispose();
		}
	}
	sealed class GDIFontMetrics : IDisposable {
		sealed class WeakKey : IEquatable<WeakKey> {
			readonly WeakReference<Font> fontRef;
			/// <summary>
			/// Part of equality and hash, so one font can hold two entries, one measured as-is and
			/// one with regular style forced.
			/// </summary>
			readonly bool regularStyleForced;
			readonly int fontHash;
			public WeakKey(Font font, bool regularStyleForced) {
				fontRef = new WeakReference<Font>(font);
				fontHash = HashCodeHelper.GetHashCode(font);
				this.regularStyleForced = regularStyleForced;
			}
			public Font GetFont() {
				return fontRef.TryGetTarget(out Font font) ? font : null;
			}
			public bool Equals(WeakKey other) {
				if(other.regularStyleForced != regularStyleForced) return false;
				return fontRef.TryGetTarget(out Font thisFont) && other.fontRef.TryGetTarget(out Font otherFont) && thisFont == otherFont;
			}
			public sealed override bool Equals(object obj) { return obj is WeakKey && Equals(obj as WeakKey); }
			public sealed override int GetHashCode() { return HashCodeHelper.Calculate(this.fontHash, regularStyleForced ? ushort.MaxValue : 0); }
		}
		readonly WeakKey key;
		/// <summary>
		/// The regular-style copy that was measured in place of the key's font; held here so it
		/// lives as long as the entry.
		/// </summary>
		readonly Font regularFont;
		readonly TEXTMETRIC textMetrics;
		[ThreadStatic]
		static Dictionary<WeakKey, GDIFontMetrics> metricsCache;
		[ThreadStatic]
		static GDIFontMetrics emptyMetrics;
		GDIFontMetrics(WeakKey key, Font font) {
			this.key = key;
			// regularFont stays null when the measured font is the key's own font; Font then falls
			// back to the weakly held key font.
			this.regularFont = font != key.GetFont() ? font : null;
			this.textMetrics = TEXTMETRIC.GetTextMetrics(font);
		}
		public void Dispose() {
			// The handle cached for this font is purged before the entry leaves its cache.
			GDIFontHandle.Purge(Font);
			metricsCache?.Remove(key);
			GC.SuppressFinalize(this);
		}
		public static GDIFontMetrics GetOrCreate(Font font, bool forceRegularStyle) {
			// A null font returns one per-thread empty instance, which is never added to
			// metricsCache.
			if(font == null) {
				if(emptyMetrics == null) {
					emptyMetrics = new GDIFontMetrics(new WeakKey(null, false), null);
				}
				return emptyMetrics;
			}
			metricsCache = metricsCache ?? new Dictionary<WeakKey, GDIFontMetrics>();
			var key = new WeakKey(font, forceRegularStyle);
			if(!metricsCache.TryGetValue(key, out GDIFontMetrics fontMetrics)) {
				// Metrics for a styled font with forced regular style are measured on a
				// regular-style copy; the entry stays keyed on the caller's font.
				if(forceRegularStyle && font.Style != FontStyle.Regular) {
					font = new Font(font, forceRegularStyle ? FontStyle.Regular : font.Style);
				}
				metricsCache.Add(key, fontMetrics = new GDIFontMetrics(key, font));
			}
			return fontMetrics;
		}
		/// <summary>
		/// Prefers the regular-style copy that was measured, so callers get the font that matches
		/// these metrics.
		/// </summary>
		public Font Font { get { return regularFont ?? key.GetFont(); } }
		/// <summary>
		/// Line height includes external leading; e.g. tmHeight 16 and tmExternalLeading 1 give 17.
		/// </summary>
		public int Height { get { return textMetrics.tmHeight + textMetrics.tmExternalLeading; } }
		public int InternalLeading { get { return textMetrics.tmInternalLeading; } }
		public int AverageCharWidth { get { return textMetrics.tmAveCharWidth; } }
	}
	/// <summary>
	/// Win32 edit-control style bits, plus one edit-control message, EM_SCROLLCARET.
	/// </summary>
	public class ESFlags {
		public static int ES_LEFT = 0x0000;
		public static int ES_CENTER = 0x0001;
		public static int ES_RIGHT = 0x0002;
		public static int ES_MULTILINE = 0x0004;
		public static int ES_UPPERCASE = 0x0008;
		public static int ES_LOWERCASE = 0x0010;
		public static int ES_PASSWORD = 0x0020;
		public static int ES_AUTOVSCROLL = 0x0040;
		public static int ES_AUTOHSCROLL = 0x0080;
		public static int ES_NOHIDESEL = 0x0100;
		public static int ES_OEMCONVERT = 0x0400;
		public static int ES_READONLY = 0x0800;
		public static int ES_WANTRETURN = 0x1000;
		public static int ES_NUMBER = 0x2000;
		public static int EM_SCROLLCARET = 0x00B7;
	}
}
