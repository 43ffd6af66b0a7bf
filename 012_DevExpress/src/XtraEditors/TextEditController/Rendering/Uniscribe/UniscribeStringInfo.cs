/*
 * Wraps a Uniscribe string analysis of one line of text for measuring and drawing in a text
 * editor. Initialize truncates the text and analyzes it into a native handle, which GetSizeCore,
 * Draw, ScriptStringCPtoX and UpdateLine then query until Dispose frees it. UpdateLine fills a
 * line's per-character x positions from that handle. CreateSublineCharInfos then rebases those
 * positions onto a wrapped subline and mirrors or shifts leading and trailing runs of whitespace
 * and punctuation.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.TextEditController;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Rendering;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.TextEditController.Win32;
using System;
using System.Drawing;
using System.Runtime.InteropServices;
namespace DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe
{
	internal partial class UniscribeStringInfo : BaseStringInfo
	{
		private UniscribeTextProvider provider;
		private int width;
		/// <summary>
		/// Native handle returned by ScriptStringAnalyse; it is owned by this instance and freed in
		/// Dispose.
		/// </summary>
		private IntPtr ssa;
		/// <summary>
		/// Each thread keeps its own tab-stop buffer and the tab count stored in it.
		/// </summary>
		[ThreadStatic]
		private static IntPtr tabDefPtr;
		public const int TRANSPARENT = 1;
		/// <summary>
		/// Longer text is cut to this many characters before analysis.
		/// </summary>
		private static readonly int MaxTextLength;
		private static readonly int SIMPLEREGION;
		[ThreadStatic]
		private static int tabSpaceCount;
		/// <summary>
		/// Chooses how Draw places the text within its bounds, using the width given to Initialize
		/// rather than the measured size.
		/// </summary>
		private StringAlignment Alignment { get; set; }
		public UniscribeStringInfo(UniscribeTextProvider provider)
		{
			this.provider = provider;
		}
		[System.Security.SecuritySafeCritical]
		public override void Dispose()
		{
			// Frees the native analysis handle; later calls that pass ssa to Uniscribe must not
			// happen after this.
			Win32.Uniscribe.ScriptStringFree(ref ssa);
			GC.SuppressFinalize(this);
		}
		[System.Security.SecuritySafeCritical]
		private static IntPtr ScriptStringAnalyze(IntPtr hdc, string text, int strLen, bool isRightToLeft, int tabSpaceCount)
		{
			IntPtr intPtr;
			int ssaFlags = GetSSAFlags(isRightToLeft);
			// An empty tab definition is passed when tabSpaceCount is 0 or less.
			SCRIPT_TABDEF script_TABDEF = default(SCRIPT_TABDEF);
			if (tabSpaceCount > 0)
			{
				script_TABDEF.cTabStops = 1;
				script_TABDEF.pTabStops = GetTabDefPtr(tabSpaceCount);
			}
			// The glyph buffer size grows with the text length; for 10 characters it is (int)(1.5
			// * 10 + 16) = 31.
			Win32.Uniscribe.ScriptStringAnalyse(hdc, text, strLen, (int)(1.5 * strLen + 16.0), -1, ssaFlags, -1, IntPtr.Zero, IntPtr.Zero, null, ref script_TABDEF, null, out intPtr);
			return intPtr;
		}
		[System.Security.SecuritySafeCritical]
		private static IntPtr CreateTabDefPtr(int count)
		{
			int num = Marshal.SizeOf(typeof(int));
			IntPtr intPtr = Marshal.AllocHGlobal(num);
			Marshal.StructureToPtr(count, intPtr, false);
			UniscribeStringInfo.tabSpaceCount = count;
			return intPtr;
		}
		private static int GetSSAFlags(bool rtl)
		{
			// Requests glyph output, linking, font fallback and tab expansion, and adds
			// right-to-left order when requested.
			int num = SSA_FLAGS.SSA_GLYPHS | SSA_FLAGS.SSA_LINK | SSA_FLAGS.SSA_FALLBACK | SSA_FLAGS.SSA_TAB;
			if (rtl)
			{
				num |= SSA_FLAGS.SSA_RTL;
			}
			return num;
		}
		[System.Security.SecuritySafeCritical]
		public static UniscribeStringInfo Initialize(UniscribeTextProvider provider, IntPtr hdc, string text, StringAlignment alignment, bool isRightToLeft, int width, int tabSpaceCount)
		{
			UniscribeStringInfo uniscribeStringInfo = new UniscribeStringInfo(provider);
			uniscribeStringInfo.Alignment = alignment;
			uniscribeStringInfo.width = width;
			int length = text.Length;
			if (length > UniscribeStringInfo.MaxTextLength)
			{
				text = text.Substring(0, UniscribeStringInfo.MaxTextLength);
				length = UniscribeStringInfo.MaxTextLength;
			}
			// Uses text.Length after any truncation, so the length passed to Uniscribe always
			// matches the string.
			uniscribeStringInfo.ssa = UniscribeStringInfo.ScriptStringAnalyze(hdc, text, text.Length, isRightToLeft, tabSpaceCount);
			return uniscribeStringInfo;
		}
		[System.Security.SecuritySafeCritical]
		public static int CalcEllipsisWidth(IntPtr hdc)
		{
			IntPtr intPtr = UniscribeStringInfo.ScriptStringAnalyze(hdc, DocumentTextLayoutHelper.EllipsisChar, 1, false, 0);
			int num;
			Win32.Uniscribe.ScriptStringCPtoX(intPtr, 0, false, out num);
			int num2;
			Win32.Uniscribe.ScriptStringCPtoX(intPtr, 0, true, out num2);
			Win32.Uniscribe.ScriptStringFree(ref intPtr);
			return Math.Abs(num - num2);
		}
		[System.Security.SecuritySafeCritical]
		public override Size GetSizeCore(GraphicsCache cache)
		{
			IntPtr intPtr = Win32.Uniscribe.ScriptString_pSize(ssa);
			// Returns Size.Empty when Uniscribe gives no size pointer for the analysis.
			if (intPtr == IntPtr.Zero)
			{
				return Size.Empty;
			}
			DevExpress.Utils.Drawing.Helpers.NativeMethods.SIZE sIZE = (DevExpress.Utils.Drawing.Helpers.NativeMethods.SIZE)Marshal.PtrToStructure(intPtr, typeof(DevExpress.Utils.Drawing.Helpers.NativeMethods.SIZE));
			return new Size(sIZE.Width, sIZE.Height);
		}
		[System.Security.SecuritySafeCritical]
		public override void Draw(GraphicsCache cache, IntPtr hdc, Rectangle bounds, Rectangle clipBounds, Color foreColor, StringFormat format)
		{
			// Mode 1 (TRANSPARENT) draws the text without filling its background.
			DevExpress.Utils.Drawing.Helpers.NativeMethods.SetBkMode(hdc, 1);
			GDI.SetTextColor(hdc, ColorTranslator.ToWin32(foreColor));
			DevExpress.Utils.Drawing.Helpers.NativeMethods.RECT r = new DevExpress.Utils.Drawing.Helpers.NativeMethods.RECT(bounds);
			int num = bounds.X;
			// For example, with bounds.X = 10, bounds.Width = 100 and width = 40, Center starts at
			// 10 + 30 = 40, Far starts at 110 - 40 = 70, and Near stays at 10.
			switch (Alignment)
			{
			case StringAlignment.Center:
				num = bounds.X + (bounds.Width - width) / 2;
				break;
			case StringAlignment.Far:
				num = bounds.Right - width;
				break;
			}
			Size sizeCore = GetSizeCore(cache);
			r.Right = r.Left + sizeCore.Width;
			// True when the clip rectangle cuts into the bounds horizontally on either side.
			bool flag = clipBounds.Right < bounds.Right || clipBounds.X > bounds.X;
			// Draws directly when the text fits and nothing is clipped horizontally, so no clip
			// region is built.
			if (sizeCore.Width <= bounds.Width && !flag)
			{
				Win32.Uniscribe.ScriptStringOut(ssa, num, bounds.Y, 0, ref r, 0, 0, false);
				return;
			}
			if (flag)
			{
				clipBounds = Rectangle.Intersect(bounds, clipBounds);
			}
			else
			{
				clipBounds = bounds;
			}
			// Saves the current clip region so it can be restored afterwards. When the DC has no
			// clip region (GetClipRgn not 1) and its clip box is a simple rectangle, that
			// rectangle is used instead.
			IntPtr rgn = DevExpress.Utils.Drawing.Helpers.NativeMethods.CreateRectRgn(0, 0, 0, 0);
			int clipRgn = DevExpress.Utils.Drawing.Helpers.NativeMethods.GetClipRgn(hdc, rgn);
			if (clipRgn != 1)
			{
				DevExpress.Utils.Drawing.Helpers.NativeMethods.RECT lpRect = default;
				clipRgn = DevExpress.Utils.Drawing.Helpers.NativeMethods.GetClipBox(hdc, ref lpRect);
				if (clipRgn == UniscribeStringInfo.SIMPLEREGION)
				{
					DevExpress.Utils.Drawing.Helpers.NativeMethods.DeleteObject(rgn);
					rgn = DevExpress.Utils.Drawing.Helpers.NativeMethods.CreateRectRgn(lpRect.Left, lpRect.Top, lpRect.Right, lpRect.Bottom);
				}
			}
			try
			{
				IntPtr intPtr = DevExpress.Utils.Drawing.Helpers.NativeMethods.CreateRectRgn(clipBounds);
				// Mode 1 (RGN_AND) narrows the new clip to the part that is also inside the saved
				// region.
				DevExpress.Utils.Drawing.Helpers.NativeMethods.CombineRgn(intPtr, intPtr, rgn, 1);
				try
				{
					DevExpress.Utils.Drawing.Helpers.NativeMethods.SelectClipRgn(hdc, intPtr);
					Win32.Uniscribe.ScriptStringOut(ssa, num, bounds.Y, 0, ref r, 0, 0, false);
				}
				finally
				{
					DevExpress.Utils.Drawing.Helpers.NativeMethods.DeleteObject(intPtr);
				}
			}
			finally
			{
				// Restores the saved clip even if drawing throws, then deletes the saved region.
				DevExpress.Utils.Drawing.Helpers.NativeMethods.SelectClipRgn(hdc, rgn);
				DevExpress.Utils.Drawing.Helpers.NativeMethods.DeleteObject(rgn);
			}
		}
		public override void UpdateLine(GraphicsCache cache, DocumentLine line, int maxWidth)
		{
			// Per-character data is built only once per line, and an existing array is kept.
			if (line.CharInfos != null)
			{
				return;
			}
			string text = line.Text;
			int length = text.Length;
			line.CharInfos = new LineCharInfo[length];
			bool isMonospaceFont = provider.Owner.IsMonospaceFont;
			int num = provider.Owner.TabSpaceCount;
			int num2 = 0;
			// A tab width of 0 or less falls back to 8 columns.
			if (num <= 0)
			{
				num = 8;
			}
			for (int i = 0; i < length; i++)
			{
				char c = text[i];
				LineCharInfo lineCharInfo = default(LineCharInfo);
				// Uniscribe is queried for proportional fonts, for the first character, and next
				// to tabs. Other monospace characters reuse the previous width and continue from
				// the previous trailing edge.
				if (!isMonospaceFont || i == 0 || c == '\t' || text[i - 1] == '\t')
				{
					lineCharInfo.Trailing = ScriptStringCPtoX(i, trailing: true);
					lineCharInfo.Leading = ScriptStringCPtoX(i, trailing: false);
					lineCharInfo.Width = Math.Abs(lineCharInfo.Trailing - lineCharInfo.Leading);
				}
				else
				{
					LineCharInfo lineCharInfo2 = line.CharInfos[i - 1];
					lineCharInfo.Leading = lineCharInfo2.Trailing;
					lineCharInfo.Trailing = lineCharInfo2.Trailing + lineCharInfo2.Width;
					lineCharInfo.Width = lineCharInfo2.Width;
				}
				if (char.IsWhiteSpace(c))
				{
					lineCharInfo.IsWhiteSpace = true;
					if (c == '\t')
					{
						// num2 counts the extra columns added by earlier tabs. With num = 4, a tab
						// at i = 1 spans 4 - 1 % 4 = 3 columns and num2 becomes 2. A tab at i = 3
						// then spans 4 - (3 + 2) % 4 = 3 columns.
						int num3 = num - (i + num2) % num;
						lineCharInfo.TabSpaceCount = num3;
						num2 += num3 - 1;
					}
				}
				line.CharInfos[i] = lineCharInfo;
			}
		}
		public static void CreateSublineCharInfos(DocumentLine line, DocumentSubLineInfo subLine, bool isRightToLeft)
		{
			int num;
			int num2;
			// Rebases line positions onto the subline. Positions at or after the subline's left
			// edge subtract that edge, and earlier ones subtract ExtraWidth.
			int num3 = Math.Min(subLine.Left, subLine.Right);
			int num4 = subLine.CharInfos.Length;
			LineCharInfo lineCharInfo;
			int startIndex = subLine.StartIndex;
			for (int i = 0; i < num4; i++)
			{
				lineCharInfo = line.CharInfos[i + startIndex];
				num = lineCharInfo.Trailing;
				num2 = lineCharInfo.Leading;
				if (num2 >= num3)
				{
					num -= num3;
					num2 -= num3;
				}
				else
				{
					num -= subLine.ExtraWidth;
					num2 -= subLine.ExtraWidth;
				}
				subLine.CharInfos[i] = new DocumentCharInfo
				{
					Leading = num2,
					Trailing = num
				};
			}
			CorrectCharPosition(line, subLine, isRightToLeft);
		}
		private static void CorrectCharPosition(DocumentLine line, DocumentSubLineInfo subLine, bool isRightToLeft)
		{
			DocumentCharInfo[] charInfo = line.GetCharInfo(subLine, isRightToLeft);
			int width;
			int leftSpaceCount = GetLeftSpaceCount(line, subLine, charInfo, isRightToLeft, out width);
			// The leading run shifts by +width left to right and by -width right to left. The
			// trailing run uses the opposite signs.
			int num = (isRightToLeft ? (-width) : width);
			int rightSpaceCount = GetRightSpaceCount(line, subLine, charInfo, isRightToLeft, out width);
			int num2 = ((!isRightToLeft) ? (-width) : width);
			if (rightSpaceCount == 0 && leftSpaceCount == 0)
			{
				return;
			}
			for (int i = 0; i < charInfo.Length; i++)
			{
				DocumentCharInfo documentCharInfo = charInfo[i];
				// Characters in the leading or trailing run are mirrored within the subline width.
				// The rest are shifted by the combined offsets of both runs.
				if (i < leftSpaceCount || i >= charInfo.Length - rightSpaceCount)
				{
					charInfo[i].Trailing = subLine.Width - documentCharInfo.Trailing;
					charInfo[i].Leading = subLine.Width - documentCharInfo.Leading;
				}
				else
				{
					charInfo[i].Leading = documentCharInfo.Leading + num + num2;
					charInfo[i].Trailing = documentCharInfo.Trailing + num + num2;
				}
			}
		}
		private static int GetRightSpaceCount(DocumentLine line, DocumentSubLineInfo subLine, DocumentCharInfo[] charInfos, bool isRightToLeft, out int width)
		{
			int startIndex = subLine.StartIndex;
			int num = subLine.StartIndex + subLine.Length;
			width = 0;
			int num2 = 0;
			bool flag = false;
			bool flag2 = false;
			int num3 = num - 1;
			while (num3 >= startIndex)
			{
				char c = line.Text[num3];
				if (!char.IsWhiteSpace(c) && !char.IsSeparator(c) && !char.IsPunctuation(c))
				{
					flag2 = true;
					break;
				}
				DocumentCharInfo documentCharInfo = charInfos[num3 - startIndex];
				int num4 = Math.Abs(documentCharInfo.Trailing - documentCharInfo.Leading);
				width += num4;
				num2++;
				if (documentCharInfo.Trailing == 0 || documentCharInfo.Leading == 0)
				{
					flag = true;
				}
				num3--;
			}
			// Reports zero when the subline is only such characters. It also reports zero when the
			// run touches x = 0 in right-to-left text, or does not touch it in left-to-right text.
			if (!flag2 || (isRightToLeft && flag) || (!isRightToLeft && !flag))
			{
				width = 0;
				num2 = 0;
			}
			return num2;
		}
		private static int GetLeftSpaceCount(DocumentLine line, DocumentSubLineInfo subLine, DocumentCharInfo[] charInfos, bool isRightToLeft, out int width)
		{
			int startIndex = subLine.StartIndex;
			int num = subLine.StartIndex + subLine.Length;
			width = 0;
			int num2 = 0;
			bool flag = false;
			bool flag2 = false;
			for (int i = startIndex; i < num; i++)
			{
				char c = line.Text[i];
				if (!char.IsWhiteSpace(c) && !char.IsSeparator(c) && !char.IsPunctuation(c))
				{
					flag2 = true;
					break;
				}
				DocumentCharInfo documentCharInfo = charInfos[i - startIndex];
				int num3 = Math.Abs(documentCharInfo.Trailing - documentCharInfo.Leading);
				width += num3;
				num2++;
				if (documentCharInfo.Trailing == 0 || documentCharInfo.Leading == 0)
				{
					flag = true;
				}
			}
			// Uses the opposite rule to GetRightSpaceCount. The run is kept for left-to-right text
			// only if it never touches x = 0, and for right-to-left text only if it does.
			if (!flag2 || (isRightToLeft && !flag) || (!isRightToLeft && flag))
			{
				width = 0;
				num2 = 0;
			}
			return num2;
		}
		[System.Security.SecuritySafeCritical]
		public int ScriptStringCPtoX(int charPosition, bool trailing)
		{
			Win32.Uniscribe.ScriptStringCPtoX(ssa, charPosition, trailing, out var piX);
			return piX;
		}
		static UniscribeStringInfo()
		{
			tabSpaceCount = 0;
			MaxTextLength = 43679;
			SIMPLEREGION = 2;
		}
	}
}
