/*
 * Lays out, hit-tests and paints the text of an editor document through GDI device contexts and
 * Uniscribe-based string measurement. Calculate walks the document lines top to bottom, building
 * each line's blocks, character infos and bounds through a lazily created
 * DocumentLayoutCalculator. DrawBackground and DrawDocument then paint block backgrounds and text,
 * recalculating any line still marked dirty. Caret and selection queries first try the line's
 * blocks and segments, and fall back to sub-line character infos when a line has no blocks or no
 * matching segment. SetFont must run before any layout or drawing, because nearly every path reads
 * FontMetrics and the line height it sets.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Security;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.TextEdit;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils.FormatStrings;
using DevExpress.XtraEditors.TextEditController.InputHandler;
using DevExpress.XtraEditors.TextEditController.Win32;
using DevExpress.Utils.Colors;
using DevExpress.Utils.Design;
using DevExpress.Utils.Svg;
#pragma warning disable 1591
namespace DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe {
    /// <summary>
    /// Holds the shared font metrics, line height, alignment override and layout calculator for one
    /// editor; the owner supplies bounds, scroll position, word wrap, tab size, password masking
    /// and the line-height event.
    /// </summary>
    internal class UniscribeTextProvider : IDisposable {
        /// <summary>
        /// Line height after the owner's CustomTextLineHeight handler has run; set only by
        /// CheckLineHeight and zero until a font has been applied.
        /// </summary>
        int lineHeight;
        /// <summary>
        /// True when the handler changed the height away from the font's own height.
        /// </summary>
        bool isLineHeightCustomized;
        protected internal readonly ITextEditPropertiesProvider Owner;
        /// <summary>
        /// Explicit alignment override; HorzAlignment.Default means the HAlignment property defers
        /// to the owner's alignment instead.
        /// </summary>
        HorzAlignment hAlignment;
        /// <summary>
        /// Owned font metrics: the previous instance is disposed when SetFontCore installs a
        /// different one, and Dispose releases the current one.
        /// </summary>
        GDIFontMetrics fontMetricsCore;
        /// <summary>
        /// Created on first access through the Calculator property, so subclasses can supply their
        /// own via CreateDocumentLayoutCalculator.
        /// </summary>
        DocumentLayoutCalculator calculator;
        public UniscribeTextProvider(ITextEditPropertiesProvider owner) {
            Owner = owner;
            hAlignment = HorzAlignment.Default;
        }
        /// <summary>
        /// Releases the current font metrics, but unlike Dispose it leaves the field assigned, so
        /// FontMetrics keeps returning that object until SetFont replaces it.
        /// </summary>
        public void DisposeResources() {
            if(fontMetricsCore != null)
                fontMetricsCore.Dispose();
        }
        public void Dispose() {
            DisposeHelper.Dispose(ref fontMetricsCore);
            GC.SuppressFinalize(this);
        }
        [SecuritySafeCritical]
        protected internal virtual BaseStringInfo GetStringInfo(GraphicsCache cache, IntPtr hdc, string text, int width, Font font, bool isPromptText) {
            // Masking happens before measuring, so a password field is shaped with the mask
            // character and its widths match what is drawn.
            string displayText = CheckDisplayText(text, isPromptText);
            // Without a font, measurement uses whatever font is already selected into the device
            // context.
            if(font == null)
                return GetStringInfoCore(hdc, displayText, width);
            // The font is selected into the caller's hdc only for the measurement and the previous
            // font is restored in finally, so the context is left as it was received even if
            // shaping throws.
            IntPtr oldFont = NativeMethods.SelectObject(hdc, GDIFontHandle.GetOrCreate(font));
            try {
                return GetStringInfoCore(hdc, displayText, width);
            }
            finally {
                NativeMethods.SelectObject(hdc, oldFont);
            }
        }
        protected internal virtual bool ShouldUpdateLine(DocumentLine line) {
            // Character infos are rebuilt only when a line has none yet; CalculateLineCore uses
            // this check to skip reshaping a line whose text layout is still cached.
            return line.CharInfos == null;
        }
        UniscribeStringInfo GetStringInfoCore(IntPtr hdc, string text, int width) {
            // The string info is built from the resolved alignment, right-to-left mode, the wrap
            // width and the owner's tab size, so all three callers measure under the same rules.
            return UniscribeStringInfo.Initialize(this, hdc, text, ActualTextPosition, IsRightToLeft, width, Owner.TabSpaceCount);
        }
        /// <summary>
        /// Overridable pair: each GetHdc in this class is matched by ReleaseHdc in a finally block,
        /// and GDI+ calls on the same Graphics are not made while the handle is held.
        /// </summary>
        protected internal virtual IntPtr GetHdc(GraphicsCache cache) {
            return cache.Graphics.GetHdc();
        }
        protected internal virtual void ReleaseHdc(GraphicsCache cache, IntPtr hdc) {
            cache.Graphics.ReleaseHdc(hdc);
        }
        /// <summary>
        /// True for explicit Far alignment and also for Near or Default under right-to-left,
        /// because both resolve to StringAlignment.Far in GetStringAlignment.
        /// </summary>
        internal bool IsFarTextPosition { get { return ActualTextPosition == StringAlignment.Far; } }
        protected internal bool IsRightToLeft { get { return Owner.IsRightToLeft; } }
        protected internal HorzAlignment HAlignment { 
            // An alignment set through SetHAlignment wins; for example, an override of Center is
            // used even when the owner reports Far.
            get { return hAlignment == HorzAlignment.Default ? Owner.HAlignment : hAlignment; }
        }
        protected internal void SetHAlignment(HorzAlignment hAlignment) {
            this.hAlignment = hAlignment;
        }
        protected Rectangle TextAreaBounds {
            get { return Owner.TextAreaBounds; }
        }
        protected Rectangle TextBounds {
            get { return Owner.TextBounds; }
        }
        protected int TextXPos {
            get { return Owner.TextBounds.X; }
        }
        /// <summary>
        /// Returns the width unchanged when the longest line already fits, trimming is off or word
        /// wrap is on; otherwise it trims the text and lays the lines out again, returning the new
        /// maximum width from Calculate.
        /// </summary>
        protected internal virtual int CheckDocumentTrimming(GraphicsCache cache, List<DocumentLine> lines, Rectangle bounds, Font font, int maxLineWidth) {
            if(maxLineWidth <= bounds.Width || Trimming == StringTrimming.None || Owner.WordWrap)
                return maxLineWidth;
            ProcessTrimmingCore(cache, lines, bounds, font);
            return Calculate(cache, lines);
        }
        /// <summary>
        /// The ellipsis is measured only for the two ellipsis modes; other trimming modes pass a
        /// zero ellipsis width to the helper.
        /// </summary>
        protected virtual void ProcessTrimmingCore(GraphicsCache cache, List<DocumentLine> lines, Rectangle bounds, Font font) {
            StringTrimming trimming = Trimming;
            bool processTrimming = trimming == StringTrimming.EllipsisWord || trimming == StringTrimming.EllipsisCharacter;
            int ellipsisWidth = processTrimming ? GetEllipsisWidth(cache, font) : 0;
            string resultString = null;
            int cp = 0;
            // Stops at the first line the helper reports as trimmed, so at most one line's text is
            // replaced per call.
            foreach(DocumentLine docLine in lines) {
                // resultString and cp are passed by reference and carry over from one line to the
                // next within the loop.
                if(DocumentTextLayoutHelper.ProcessTrimming(docLine.Text, docLine.CharInfos, 0, bounds.Width, ellipsisWidth, trimming, ref resultString, ref cp)) {
                    docLine.Text = resultString;
                    return;
                }
            }
        }
        protected int TextYPos { get { return Owner.TextBounds.Y; } }
        protected Point ScrollPosition { get { return Owner.ScrollPosition; } }
        public StringAlignment ActualTextPosition {
            get { return GetStringAlignment(HAlignment); }
        }
        /// <summary>
        /// Resolves the logical alignment to a physical one: Center stays Center; under
        /// right-to-left Near and Default become Far while Far becomes Near; left-to-right maps Far
        /// to Far and everything else to Near.
        /// </summary>
        protected internal StringAlignment GetStringAlignment(HorzAlignment alignment) {
            if(alignment == HorzAlignment.Center)
                return StringAlignment.Center;
            if(IsRightToLeft) {
                if(alignment == HorzAlignment.Near || alignment == HorzAlignment.Default)
                    return StringAlignment.Far;
                return StringAlignment.Near;
            }
            return alignment == HorzAlignment.Far ? StringAlignment.Far : StringAlignment.Near;
        }
        internal GDIFontMetrics FontMetrics { get { return this.fontMetricsCore; } }
        public void SetFont(Font fnt) {
            SetFontCore(fnt);
        }
        /// <summary>
        /// When GetOrCreate returns the very object already held, it is kept and not disposed; only
        /// a different metrics object causes the old one to be released.
        /// </summary>
        internal void SetFontCore(Font font, bool forceRegularStyle = false) {
            GDIFontMetrics fontMetrics = GDIFontMetrics.GetOrCreate(font, forceRegularStyle);
            if(fontMetrics != this.fontMetricsCore) {
                if(this.fontMetricsCore != null)
                    this.fontMetricsCore.Dispose();
                this.fontMetricsCore = fontMetrics;
            }
            // The line height is recomputed on every call, so the owner's event fires again even
            // when the font did not change.
            CheckLineHeight();
        }
        protected internal void CheckLineHeight() {
            // Requires FontMetrics to be set. The owner's handler may replace the height; for
            // example, a 16-pixel font with the handler returning 20 gives LineHeight 20 and
            // IsLineHeightCustomized true.
            int height = FontMetrics.Height;
           
            var e = new TextEditCustomTextLineHeightEventArgs(height);
            Owner.RaiseCustomTextLineHeight(e);
            lineHeight = e.Height;

            isLineHeightCustomized = !(height == lineHeight);
        }
        /// <summary>
        /// Takes the hdc straight from the cache's Graphics rather than through the overridable
        /// GetHdc, releasing it in finally.
        /// </summary>
        protected virtual int GetEllipsisWidth(GraphicsCache cache, Font font) {
            IntPtr hdc = cache.Graphics.GetHdc();
            try {
                return CalcEllipsisWidthCore(font, hdc);
            }
            finally {
                cache.Graphics.ReleaseHdc(hdc);
            }
        }
        /// <summary>
        /// Same select-and-restore pattern as GetStringInfo, so the ellipsis is measured in the
        /// requested font without changing the caller's context.
        /// </summary>
        int CalcEllipsisWidthCore(Font font, IntPtr hdc) {
            if(font == null)
                return UniscribeStringInfo.CalcEllipsisWidth(hdc);
            IntPtr oldFont = NativeMethods.SelectObject(hdc, GDIFontHandle.GetOrCreate(font));
            try {
                return UniscribeStringInfo.CalcEllipsisWidth(hdc);
            }
            finally {
                NativeMethods.SelectObject(hdc, oldFont);
            }
        }
        public int LineHeight {
            get {
                return this.lineHeight;
            }
        }
        public bool IsLineHeightCustomized {
            get {
                return this.isLineHeightCustomized;
            }
        }
        /// <summary>
        /// Returns the caret point for a character position: when the position falls in a block
        /// segment it is placed within that segment's bounds, otherwise the sub-line layout is
        /// used.
        /// </summary>
        public virtual Point GetCPByChar(DocumentLine line, StringFormat format, int cp, bool trailing) {
            Block block;
            Segment seg = GetDocumentPart(line, cp, out block);
            if(seg != null) {
                Rectangle parentBounds = GetSegmentLineBounds(seg, line.Top, ScrollPosition, ActualTextPosition);
                // The caret rectangle is bottom-aligned to the font height, so in a sub-line
                // taller than the font the caret sits on the text baseline area rather than
                // spanning the whole row.
                parentBounds.Y = parentBounds.Bottom - FontMetrics.Height;
                parentBounds.Height = FontMetrics.Height;
                int lineCpStart = seg.StartIndex;
                int length = seg.Length;
                // A non-navigable block is a single caret stop: the caret snaps to whichever edge
                // is closer. With a segment starting at 10 and length 4, cp 12 gives 2, not more
                // than 2, so the near edge; cp 13 gives 3, so the far edge.
                if(!block.AllowNavigation) {
                    if(trailing) { cp++; }
                    if(cp - lineCpStart > length / 2) {
                        return IsRightToLeft ? parentBounds.Location : new Point(parentBounds.Right, parentBounds.Y);
                    }
                    return IsRightToLeft ? new Point(parentBounds.Right, parentBounds.Y) : parentBounds.Location;
                }
                Point result = GetBlockCharPosition(line, format, cp, trailing, lineCpStart, length, parentBounds);
                // Positions are measured at the segment's best width and scaled to its displayed
                // width; with best width 100, displayed width 50 and an offset of 40, the caret
                // lands 20 pixels from the segment start.
                if(!block.ContentSize.IsEmpty && seg.BestWidth > 0)
                    result.X = parentBounds.X + (result.X - parentBounds.X) * seg.Size.Width / seg.BestWidth;
                return result;
            }
            // The fallback path has no trailing flag, so a trailing request becomes the leading
            // edge of the next position.
            if(trailing) { cp++; }
            return GetCPByCharCore(line, format, cp);
        }
        /// <summary>
        /// Finds the segment holding cp: first the block whose range covers it, then the segment
        /// covering it, or the previous segment when cp lies in a gap before a later one.
        /// </summary>
        Segment GetDocumentPart(DocumentLine line, int cp, out Block block) {
            Block[] blocks = line.Blocks;
            block = null;
            if(blocks == null) return null;
            for(int i = 0; i < blocks.Length; i++) {
                block = blocks[i];
                if(block.StartIndex <= cp && block.Length + block.StartIndex > cp) {
                    Segment[] segments = block.Segments;
                    if(segments == null) return null;
                    for(int k = 0; k < segments.Length; k++) {
                        Segment seg = segments[k];
                        int lineCpStart = seg.StartIndex;
                        if(lineCpStart > cp && k > 0)
                            return segments[k - 1];
                        if(lineCpStart <= cp && lineCpStart + seg.Length > cp)
                            return seg;
                    }
                    // When the covering block has no segment for cp, the previous block's last
                    // segment is used instead.
                    if(i != 0) {
                        block = blocks[i - 1];
                        break;
                    }
                }
            }
            // When cp lies beyond every block, the last inspected block's final segment is
            // returned, which puts the caret at the end of that block.
            if(block != null && block.Segments != null && block.Segments.Length > 0) {
                return block.Segments[block.Segments.Length - 1];
            }
            return null;
        }
        /// <summary>
        /// Converts each segment's local layout into absolute text bounds and padded bounds once,
        /// then on later calls only shifts them by the change in offset; while IsReady is true,
        /// lineTop and align are not consulted.
        /// </summary>
        protected internal void UpdateBlockTextBounds(Block block, int lineTop, Point offset, StringAlignment align) {
            Segment[] segments = block.Segments;
            int segCount = segments.Length;
            if(block.IsReady) {
                if(offset == block.CachedOffset)
                    return;
                // For example, bounds cached at offset (0, 0) and a new offset of (0, -20) move
                // every segment up 20 pixels without recomputing layout.
                Point offsetDelta = new Point(offset.X - block.CachedOffset.X, offset.Y - block.CachedOffset.Y);
                block.CachedOffset = offset;
                for(int i = 0; i < segCount; i++) {
                    Segment seg = segments[i];
                    Rectangle textBounds = seg.TextBounds;
                    textBounds.Offset(offsetDelta);
                    seg.TextBounds = textBounds;
                    textBounds = seg.Bounds;
                    textBounds.Offset(offsetDelta);
                    seg.Bounds = textBounds;
                }
            }
            else {
                Padding padding = block.Padding;
                // Padding.All is -1 when the sides differ, so any non-zero padding, uneven or not,
                // is scaled to the owner's DPI.
                if(padding.All != 0) padding = Owner.ScaleDPI.ScalePadding(padding);
                for(int i = 0; i < segCount; i++) {
                    Segment seg = segments[i];
                    Rectangle textBounds = GetSegmentTextBounds(seg, lineTop, offset, align);
                    seg.TextBounds = textBounds;
                    // A segment with empty text bounds gets empty bounds too, so padding never
                    // produces a visible rectangle for it.
                    if(textBounds.IsEmpty) seg.Bounds = Rectangle.Empty;
                    else
                        seg.Bounds = new Rectangle(textBounds.X - padding.Left, textBounds.Y - padding.Top,
                            textBounds.Width + padding.Horizontal, textBounds.Height + padding.Vertical);
                }
                block.IsReady = true;
                block.CachedOffset = offset;
            }
        }
        internal Rectangle GetSegmentTextBounds(Segment segment, int lineTop, Point offset, StringAlignment actualAlign) {
            Rectangle segBounds = segment.LocalTextBounds;
            // Zero-sized segments return Rectangle.Empty, which callers treat as nothing to draw
            // or hit.
            if(segBounds.Width <= 0 || segBounds.Height <= 0)
                return Rectangle.Empty;
            if(actualAlign == StringAlignment.Far) {
                segBounds.X -= segment.SubLineSize.Width;
            }
            else if(actualAlign == StringAlignment.Center) {
                segBounds.X += (this.TextAreaBounds.Width - segment.SubLineSize.Width) / 2;
            }
            segBounds.X += offset.X;
            segBounds.Y += offset.Y + lineTop;
            return segBounds;
        }
        /// <summary>
        /// Same horizontal placement as the text bounds, but the rectangle spans the full sub-line
        /// height and is bottom-aligned, so segments of different heights on one row share a common
        /// top and bottom.
        /// </summary>
        internal Rectangle GetSegmentLineBounds(Segment segment, int lineTop, Point offset, StringAlignment actualAlign) {
            Rectangle result = GetSegmentTextBounds(segment, lineTop, offset, actualAlign);
            int height = segment.SubLineSize.Height;
            result.Y = result.Bottom - height;
            result.Height = height;
            return result;
        }
        /// <summary>
        /// Hit-tests a point against every segment, widening each one horizontally by its scaled
        /// padding; a containing segment is returned at once, otherwise the nearest one is
        /// remembered.
        /// </summary>
        Segment GetDocumentPart(DocumentLine line, Point localPosition, bool allowUseNearBlock, out Block block) {
            Block[] blocks = line.Blocks;
            block = null;
            if(blocks == null)
                return null;
            Segment seg;
            Segment segAccum = null;
            Block blockAccum = null;
            // Nearness is ranked first by vertical distance from the segment's middle and then by
            // horizontal distance to its closer edge.
            int minDist = int.MaxValue;
            int minWidthDist = int.MaxValue;
            StringAlignment align = ActualTextPosition;
            for(int i = 0; i < blocks.Length; i++) {
                block = blocks[i];
                Segment[] blkSegments = block.Segments;
                Padding pad = block.Padding;
                if(pad.All != 0) pad = Owner.ScaleDPI.ScalePadding(pad);
                for(int j = 0; j < blkSegments.Length; j++) {
                    seg = blkSegments[j];
                    Rectangle segLineBounds = GetSegmentLineBounds(seg, line.Top, ScrollPosition, align);
                    segLineBounds.X -= pad.Left;
                    segLineBounds.Width += pad.Horizontal;
                    if(segLineBounds.Contains(localPosition))
                        return seg;
                    int widthDist = Math.Min(Math.Abs(segLineBounds.X - localPosition.X), Math.Abs(segLineBounds.Right - localPosition.X));
                    int dist = Math.Abs(segLineBounds.Y + segLineBounds.Height / 2 - localPosition.Y);
                    // A strictly closer row resets the horizontal best, so the following check
                    // always accepts the first segment of that new row.
                    if(dist < minDist) {
                        minWidthDist = int.MaxValue;
                        minDist = dist;
                    }
                    // Ties on the vertical distance go to the smaller edge distance; for two
                    // segments both 3 pixels off vertically and 10 and 4 pixels off horizontally,
                    // the second wins.
                    if(dist == minDist && widthDist < minWidthDist) {
                        minWidthDist = widthDist;
                        segAccum = seg;
                        blockAccum = block;
                    }
                }
            }
            // Without permission to use the nearest segment, a miss returns null for both the
            // segment and the block.
            if(!allowUseNearBlock) {
                block = null;
                return null;
            }
            block = blockAccum;
            return segAccum;
        }

        /// <summary>
        /// Computes a caret point inside a segment from the character's leading and trailing
        /// offsets plus the width the line reports for the segment up to that character's left
        /// edge.
        /// </summary>
        public virtual Point GetBlockCharPosition(DocumentLine line, StringFormat format, int index, bool trailing, int startIndex, int length, RectangleF bounds) {
            LineCharInfo[] charInfos = line.CharInfos;
            // An index past the last character is clamped to the last one and switched to its
            // trailing edge, giving the end-of-text caret.
            if(index >= charInfos.Length) {
                index = charInfos.Length - 1;
                trailing = true;
            }
            LineCharInfo charInfo = charInfos[index];
            int x = 0;
            int trailingPos = charInfo.Trailing;
            int leadingPos = charInfo.Leading;
            // Only the requested edge matters: when it is the right-hand one, the character's
            // width is added. With leading 30 and trailing 38, a trailing request adds 8.
            if (trailing) {
                if (trailingPos > leadingPos)
                    x += charInfo.Trailing - charInfo.Leading;
            }
            else {
                if (leadingPos > trailingPos)
                    x += charInfo.Leading - charInfo.Trailing;
            }
            int minPos = Math.Min(trailingPos, leadingPos);
            x += line.GetSegmentWidth(startIndex, startIndex + length, Owner.TabSpaceCount, minPos);
            return new Point((int)bounds.X + x, (int)bounds.Y);
        }
        /// <summary>
        /// Returns up to two rectangles covering the selected characters of one block;
        /// right-to-left runs can split a selection into two separate visual pieces, which is why
        /// two are kept.
        /// </summary>
        public virtual RectangleF[] GetBlockCharRects(DocumentLine line, StringFormat format, int startBlockIndex, int blockLength, RectangleF bounds, int startIndex, int length) {
            // startIndex arrives relative to the block and is made absolute here so it can be
            // compared with character indices.
            startIndex += startBlockIndex;
            int minPos = int.MaxValue;
            RectangleF rect1 = RectangleF.Empty;
            RectangleF rect2 = RectangleF.Empty;
            // First pass: grows rectangles in character-info coordinates, extending a run when the
            // next selected character touches its right or left edge, and records minPos, the
            // block's leftmost character edge.
            for(int i = startBlockIndex; i < startBlockIndex + blockLength; i++) {
                LineCharInfo charInfo = line.CharInfos[i];
                int pos = charInfo.Leading;
                if (charInfo.Trailing < pos) pos = charInfo.Trailing;
                if(pos < minPos) minPos = pos;
                if(i >= startIndex && i < startIndex + length) {
                    if(rect1.IsEmpty)
                        rect1 = new RectangleF(pos, bounds.Y, charInfo.Width, bounds.Height);
                    else if(rect1.Right == pos)
                        rect1.Width += charInfo.Width;
                    else if(rect1.X - charInfo.Width == pos) {
                        rect1.X -= charInfo.Width;
                        rect1.Width += charInfo.Width;
                    }
                    else if(rect2.IsEmpty)
                        rect2 = new RectangleF(pos, bounds.Y, charInfo.Width, bounds.Height);
                    else if(rect2.Right == pos)
                        rect2.Width += charInfo.Width;
                    else if(rect2.X - charInfo.Width == pos) {
                        rect2.X -= charInfo.Width;
                        rect2.Width += charInfo.Width;
                    }
                }
            }
            // Both shifts start at minus minPos so the finished rectangles become relative to the
            // block's left edge before bounds.X is added.
            int leftShift1 = -minPos, leftShift2 = -minPos;
            int x1 = 0, x2 = 0;
            int cumTabCnt = 0;
            int tabSpace = Owner.TabSpaceCount;
            // A tab size of zero or less falls back to 8 columns.
            if(tabSpace <= 0) tabSpace = 8;
            // Second pass: widens tabs so they reach the next tab stop; a tab left of a run shifts
            // that run right, a tab inside a run widens it.
            for(int i = startBlockIndex; i < startBlockIndex + blockLength; i++) {
                var info = line.CharInfos[i];
                if(info.TabSpaceCount <= 0) continue;
                int pos = Math.Min(info.Leading, info.Trailing);
                // Columns remaining to the next stop, counting earlier tab expansion; with a tab
                // size of 4 and a tab at column 1, tabPart is 3.
                int tabPart = tabSpace - (i + cumTabCnt - startBlockIndex) % tabSpace;
                // Extra pixels beyond the tab's measured width; a single-column tab 8 pixels wide
                // at tabPart 3 gains 8 * 3 - 8 = 16.
                int tabWidth = (info.Width / info.TabSpaceCount) * tabPart - info.Width;
                if(pos < rect1.X)
                    leftShift1 += tabWidth;
                else if(pos < rect1.Right)
                    x1 += tabWidth;

                if(pos < rect2.X)
                    leftShift2 += tabWidth;
                else if(pos < rect2.Right)
                    x2 += tabWidth;
                // Records the extra columns this tab consumed so later tab stops are computed from
                // the expanded column count.
                cumTabCnt += tabPart - 1;
            }

            rect1.X += bounds.X + leftShift1;
            rect1.Width += x1;

            // A selection forming a single visual run returns one rectangle.
            if(rect2.IsEmpty)
                return new RectangleF[] { rect1 };

            rect2.X += bounds.X + leftShift2;
            rect2.Width += x2;
            return new RectangleF[] { rect1, rect2 };
        }
        /// <summary>
        /// Maps a point to a character inside a segment, with offsets measured from the segment's
        /// leftmost character edge so both text directions are handled by the same span tests.
        /// </summary>
        public virtual int GetBlockCharIndex(DocumentLine line, StringFormat format, Point position, bool isMousePosition, int startIndex, int length, RectangleF bounds, out bool isTrailing) {
            int minPos = int.MaxValue;
            for(int i = startIndex; i < startIndex + length; i++) {
                LineCharInfo charInfo = line.CharInfos[i];
                int pos = charInfo.Leading;
                if (charInfo.Trailing < pos) pos = charInfo.Trailing;
                if(pos < minPos)
                    minPos = pos;
            }   
            float xpos = position.X - bounds.X;
            int x1, x2;
            for(int i = startIndex; i < startIndex + length; i++) {
                LineCharInfo charInfo = line.CharInfos[i];
                x1 = charInfo.Leading - minPos;
                x2 = charInfo.Trailing - minPos;
                // Right-to-left character, whose leading edge is to the right: trailing is chosen
                // when the point is nearer the trailing edge.
                if(x1 >= xpos && x2 <= xpos) {
                    isTrailing = (x1 - xpos) > (xpos - x2);
                    return i;
                }
                    // Left-to-right character: with leading 10, trailing 20 and the point at 17, 7
                    // is greater than 3, so the trailing edge is chosen.
                    if(x2 >= xpos && x1 <= xpos) {
                    isTrailing = (xpos - x1) > (x2 - xpos);
                    return i;
                }
            }
            // A point left of the segment maps to its first character's leading edge; any other
            // miss maps to the last character's trailing edge.
            if(xpos < 0f) {
                isTrailing = false;
                return startIndex;
            }
            isTrailing = true;
            return startIndex + length - 1;
        }

        [SecuritySafeCritical]
        public virtual Point GetCPByCharCore(DocumentLine line, StringFormat format, int cp) {
            if(string.IsNullOrEmpty(line.Text)) {
                Rectangle measureBounds1 = GetTextMeasureBounds(line);
                return GetDefaultCharPosition(measureBounds1);
            }
            Point pos = GetCharPosition(line, cp, false, IsRightToLeft) ;
            return CheckPosition(pos);
        }
        
        /// <summary>
        /// Centered alignment puts the caret in the middle of the rectangle; Far under
        /// right-to-left puts it one full width to the left of X; every other case uses X itself.
        /// </summary>
        protected Point GetDefaultCharPosition(Rectangle rect) {
            if(HAlignment == HorzAlignment.Center) {
                return new Point(rect.X + rect.Width / 2, rect.Y);
            }
            return HAlignment == HorzAlignment.Far && IsRightToLeft ? new Point(rect.X - rect.Width, rect.Y) : new Point(rect.X, rect.Y);
        }
        /// <summary>
        /// Keeps the caret inside the text bounds. For Far, TextXPos acts as the right edge: with X
        /// 300 and width 200 the allowed range is 101 to 300. Otherwise the range is X to X + width
        /// - 1.
        /// </summary>
        protected Point CheckPosition(Point pos) {
            int width = TextBounds.Width;
            int x = TextXPos;
            if(IsFarTextPosition) {
                if(pos.X > x) pos.X = x;
                if(pos.X < x - width + 1)
                    pos.X = x - width + 1;
            }
            else {
                if(pos.X < x) pos.X = x;
                if(pos.X > x + width - 1)
                    pos.X = x + width - 1;
            }
            return pos;
        }
        protected Rectangle GetTextMeasureBounds(DocumentLine line) {
            Rectangle bounds = this.TextBounds;
            // The height is left unbounded, so the rectangle only supplies the top and horizontal
            // extent for the default caret.
            return new Rectangle(bounds.X, bounds.Y + line.Top, bounds.Width, Int32.MaxValue);
        }
        /// <summary>
        /// Converts the point to scrolled coordinates, adding the text start only for non-Far
        /// layouts, tries the blocks with nearest-segment matching, and falls back to the sub-line
        /// search when the line has no block at all.
        /// </summary>
        public virtual int GetCharIndexByPosition(DocumentLine line, StringFormat format, Point pos, bool isMousePosition, out bool trailing) {
            Point globalPos = new Point(pos.X, pos.Y + ScrollPosition.Y);
            if(!IsFarTextPosition)
                globalPos.X += TextXPos;

            int result;
            Block block = CalcBlockHitTestCore(line, globalPos, format, isMousePosition, true, out result, out trailing);
            if(block != null)
                return result;
            return GetCharIndexByPositionCore(line, format, pos, isMousePosition, out trailing);
        }
        /// <summary>
        /// Block hit test that returns the matched block along with the character index and
        /// trailing flag; when no segment matches, the index is -1 and the block is whatever
        /// GetDocumentPart reported, possibly null.
        /// </summary>
        public virtual Block CalcBlockHitTestCore(DocumentLine line, Point globalPos, StringFormat format, bool isMousePosition, bool allowUseNearBlock, out int charIndex, out bool trailing) {
            Block block;
            Segment part = GetDocumentPart(line, globalPos, allowUseNearBlock, out block);
            if(part == null) {
                trailing = false;
                charIndex = -1;
                return block;
            }
            Rectangle parentBounds = GetSegmentTextBounds(part, line.Top, ScrollPosition, ActualTextPosition);
            int lineCpStart = part.StartIndex;
            int length = part.Length;
            // A non-navigable segment is picked as a whole: the half of it that contains the point
            // decides between its first character's leading edge and its last character's trailing
            // edge, mirrored under right-to-left.
            if(!block.AllowNavigation) {
                if(globalPos.X > parentBounds.X + parentBounds.Width / 2) {
                    if(IsRightToLeft) {
                        trailing = false;
                        charIndex = lineCpStart;
                    } else {
                        trailing = true;
                        charIndex = lineCpStart + length - 1;
                    }
                }
                else {
                    if(IsRightToLeft) {
                        trailing = true;
                        charIndex = lineCpStart + length - 1;
                    } else {
                        trailing = false;
                        charIndex = lineCpStart;
                    }
                }
                return block;
            }
            // Inverse of the scaling in GetCPByChar: with displayed width 50, best width 100 and
            // the point 20 pixels in, the search uses 40.
            if(!block.ContentSize.IsEmpty) {
                int partWidth = part.Size.Width;
                if(partWidth > 0)
                    globalPos.X = parentBounds.X + (globalPos.X - parentBounds.X) * part.BestWidth / partWidth;
            }
            charIndex = GetBlockCharIndex(line, format, globalPos, isMousePosition, lineCpStart, length, parentBounds, out trailing);
            return block;
        }

        /// <summary>
        /// Sub-line hit test: picks the sub-line row from the Y position, then converts X into that
        /// sub-line's own coordinate space before searching its characters.
        /// </summary>
        public virtual int GetCharIndexByPositionCore(DocumentLine line, StringFormat format, Point pos, bool isMousePosition, out bool trailing) {
            int charIndexPosX = pos.X;
            // For Far layouts the point is made relative to TextXPos, which then acts as the right
            // anchor.
            if(IsFarTextPosition)
                charIndexPosX -= TextXPos;
            Point charIndexPos = new Point(charIndexPosX, pos.Y);
            // The row index is clamped to the existing sub-lines; with top 0 and a font height of
            // 16, Y 40 selects row 2, or the last row when fewer exist.
            int subLineIndex = Math.Max(0, Math.Min(line.SubLineCount - 1, (charIndexPos.Y - line.Top) / line.FontHeight));
            DocumentSubLineInfo subLine = line.SubLineList[subLineIndex];
            int centerAddon = 0;
            bool isCenterPos = (this.HAlignment == HorzAlignment.Center);
            if(isCenterPos)
                centerAddon = (TextBounds.Width - subLine.Width) / 2;
            // centerAddon is non-zero only when centered, and then it is always subtracted,
            // removing half the free width; otherwise X is unchanged.
            charIndexPos.X += (IsRightToLeft && !isCenterPos) ? centerAddon : -centerAddon;
            // Far layouts measure sub-line positions from its right end, so the sub-line width is
            // added back.
            if(IsFarTextPosition) charIndexPos.X += subLine.Width;

            // The mouse variant snaps out-of-range points to the sub-line ends; the other variant
            // picks the character with the nearest edge.
            if(isMousePosition)
                return GetCharIndexByMousePositionCore(line, subLine, charIndexPos, IsRightToLeft, out trailing);
            return GetCharIndexByPositionCore(line, subLine, charIndexPos, IsRightToLeft, out trailing);
        }
        /// <summary>
        /// A zero-length range yields no rectangles; lines with blocks go through the block-aware
        /// path, others through the sub-line helper.
        /// </summary>
        public virtual RectangleF[] GetCharRects(DocumentLine line, CharacterRange range, StringFormat stringFormat) {
            if(range.Length == 0)
                return EmptyArray<RectangleF>.Instance;
            Block[] blocks = line.Blocks;
            if(blocks != null)
                return GetBlocksCharRects(line, stringFormat, range, blocks);
            RectangleF[] result = GetCharRectsCore(line, range, stringFormat);
            return result;
        }
        /// <summary>
        /// Builds selection rectangles by walking the blocks and their segments in order, adding
        /// whole padded segments or partial character rectangles and merging pieces that touch on
        /// the same row.
        /// </summary>
        RectangleF[] GetBlocksCharRects(DocumentLine line, StringFormat format, CharacterRange range, Block[] blocks) {
            List<RectangleF> rectList = new List<RectangleF>();
            RectangleF prevRect = RectangleF.Empty;
            int lastRectIndex = 0;
            Rectangle txtAreaBounds = this.TextAreaBounds;
            Point offset = ScrollPosition;
            var align = ActualTextPosition;

            int prevSubLineIndex = -1;
            bool isStartPassed = false;
            bool isEndPassed = false;
            int count = blocks.Length;
            var isWordWrap = Owner.WordWrap;
            for(int i = 0; i < count; i++) {
                Block block = blocks[i];
                // Blocks ending at or before the range start are skipped, except the first block
                // when word wrap is off, so the visible-edge tracking below still sees it.
                bool isBlockStartPassed = block.StartIndex + block.Length <= range.First;
                if(!isBlockStartPassed || (!isWordWrap && i == 0)) {
                    Padding pad = block.Padding;
                    if(pad.All != 0)
                        pad = Owner.ScaleDPI.ScalePadding(pad);
                    Segment[] segments = block.Segments;
                    int segCount = segments.Length;
                    for(int j = 0; j < segCount; j++) {
                        var seg = segments[j];
                        var subLineIndex = seg.SubLineIndex;
                        // Without word wrap each sub-line is tracked separately; once segments
                        // touching both the left and right edges of the text area have been seen,
                        // the row is fully covered and the result is returned.
                        if(!isWordWrap) {
                            if(subLineIndex != prevSubLineIndex) {
                                prevSubLineIndex = subLineIndex;
                                isStartPassed = false;
                                isEndPassed = false;
                            }
                            else if(isStartPassed && isEndPassed)
                                return rectList.ToArray();
                        }
                        bool isSegmentStartPassed = seg.StartIndex + seg.Length <= range.First;
                        if(isBlockStartPassed || seg.StartIndex + seg.Length > range.First) {
                            // Segments are in index order, so the first segment starting at or
                            // past the range end ends the search.
                            if(seg.StartIndex >= range.First + range.Length)
                                return rectList.ToArray();
                            Rectangle segLineBounds = GetSegmentLineBounds(seg, line.Top, offset, align);
                            // Centers the content height within the sub-line height so highlights
                            // line up with the text in taller rows.
                            segLineBounds.Y += (seg.SubLineSize.Height - seg.SubLineSize.ContentHeight) / 2;
                            // A segment lying wholly inside the range is highlighted whole,
                            // padding included.
                            bool needPaddingXAdjustment = seg.StartIndex >= range.First && !(seg.StartIndex + seg.Length > range.Length + range.First);
                            // A partly covered non-navigable segment is also highlighted whole,
                            // unless the range only touches it where its first character is the
                            // range's last or its last character is the range's first.
                            if(!needPaddingXAdjustment && !block.AllowNavigation && seg.StartIndex != range.First + range.Length - 1 && seg.StartIndex + seg.Length - 1 != range.First)
                                needPaddingXAdjustment = true;
                            if(needPaddingXAdjustment) {
                                segLineBounds.X -= pad.Left;
                                segLineBounds.Width += pad.Horizontal;
                            }
                            if (!isWordWrap) {
                                if(segLineBounds.X <= txtAreaBounds.X)
                                    isStartPassed = true;
                                if(segLineBounds.Right >= txtAreaBounds.Right)
                                    isEndPassed = true;
                            }
                            // Segments that end before the range start only feed the edge tracking
                            // above and add no rectangle.
                            if(!isSegmentStartPassed) {
                                if(needPaddingXAdjustment) {
                                    // A rectangle touching the previous one on the same row is
                                    // merged into it, on either side, instead of being added.
                                    if(lastRectIndex > 0 && prevRect.Y == segLineBounds.Y) {
                                        if(prevRect.X == segLineBounds.Right) {
                                            prevRect = new RectangleF(segLineBounds.X, segLineBounds.Y, segLineBounds.Width + prevRect.Width, segLineBounds.Height);
                                            rectList[lastRectIndex - 1] = prevRect;
                                            continue;
                                        }
                                        if(prevRect.Right == segLineBounds.X) {
                                            prevRect.Width += segLineBounds.Width;
                                            rectList[lastRectIndex - 1] = prevRect;
                                            continue;
                                        }
                                    }

                                    lastRectIndex++;
                                    prevRect = segLineBounds;
                                    rectList.Add(segLineBounds);
                                }
                                else {
                                    // Converts the range into a start offset within the segment
                                    // and a character count. With range start 5 and length 10 and
                                    // a segment starting at 8 of length 20, this gives 0 and
                                    // min(20, 7), covering characters 8 to 14.
                                    int startIndex = Math.Max(0, range.First - seg.StartIndex);
                                    int endIndex = Math.Min(seg.Length, range.Length - seg.StartIndex + range.First - startIndex);
                                    foreach(RectangleF r in GetBlockCharRects(line, format, seg.StartIndex, seg.Length, segLineBounds, startIndex, endIndex)) {
                                        RectangleF newRect = r;
                                        // Character rectangles are measured at the segment's best
                                        // width and scaled by the displayed-to-best ratio, scaling
                                        // both edges so rounding stays consistent.
                                        if(!block.ContentSize.IsEmpty && seg.BestWidth > 0) {
                                            int startX = segLineBounds.X, endX = (int)newRect.Right;
                                            newRect.X = startX + (newRect.X - startX) * seg.Size.Width / seg.BestWidth;
                                            endX = startX + (endX - startX) * seg.Size.Width / seg.BestWidth;
                                            newRect.Width = endX - newRect.X;
                                        }
                                        newRect.Height = seg.SubLineSize.Height;
                                        // A piece starting at the segment's left edge extends over
                                        // the left padding; one ending at its right edge extends
                                        // over the right padding.
                                        if(newRect.X == segLineBounds.X) {
                                            newRect.X -= pad.Left;
                                            newRect.Width += pad.Left;
                                        }
                                        else if(newRect.Right == segLineBounds.Right)
                                            newRect.Width += pad.Right;
                                        if(lastRectIndex > 0 && prevRect.Y == newRect.Y) {
                                            if(prevRect.X == newRect.Right) {
                                                prevRect = new RectangleF(newRect.X, newRect.Y, newRect.Width + prevRect.Width, newRect.Height);
                                                rectList[lastRectIndex - 1] = prevRect;
                                                continue;
                                            }
                                            if(prevRect.Right == newRect.X) {
                                                prevRect.Width += newRect.Width;
                                                rectList[lastRectIndex - 1] = prevRect;
                                                continue;
                                            }
                                        }
                                        lastRectIndex++;
                                        prevRect = newRect;
                                        rectList.Add(newRect);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return rectList.ToArray();
        }
        /// <summary>
        /// Calculates the bounding box (in client coordinates) for the specified character range within the specified line.
        /// </summary>
        /// <param name="line">The document line.</param>
        /// <param name="range">The character range within the specified document.</param>
        /// <param name="stringFormat">The string format of the specified document line.</param>
        /// <returns>Bounding box of the specified character range.</returns>
        [SecuritySafeCritical]
        public virtual RectangleF[] GetCharRectsCore(DocumentLine line, CharacterRange range, StringFormat stringFormat) {
            // Empty text or an empty range returns the shared empty array.
            if(string.IsNullOrEmpty(line.Text) || range.Length == 0) return EmptyArray<RectangleF>.Instance;

            List<RectangleF> rectangles = new List<RectangleF>();
            int yTop = this.TextYPos + line.Top;
            // The helper receives a zero hdc and works from the cached sub-line and character
            // infos, one row per FontHeight starting at the line's top inside the text bounds.
            List<RectangleF> rects = DocumentTextLayoutHelper.GetRangeBounds(IntPtr.Zero, line.SubLineList, line.SubLineCount, line.Text, line.CharInfos, range.First, range.First + range.Length, yTop, line.FontHeight, IsRightToLeft, HAlignment, IsFarTextPosition, TextXPos, this.TextAreaBounds.Width);
            for(int i = 0; i < rects.Count; i++)
                rectangles.Add(rects[i]);
            return rectangles.ToArray();
        }
        /// <summary>
        /// Finds the sub-line that holds the index and returns its caret point; a line with no
        /// sub-lines gives X 0 at the line's top.
        /// </summary>
        Point GetCharPosition(DocumentLine line, int index, bool trailing, bool isRightToLeft) {
            int lineCount = line.SubLineCount;
            int yTop = line.Top + this.TextBounds.Y;
            if(lineCount == 0)
                return new Point(0, yTop);
            for(int i = 0; i < lineCount; i++) {
                DocumentSubLineInfo subLine = line.SubLineList[i];
                // An index before this sub-line's start is moved to the start's leading edge,
                // which handles positions between wrapped rows.
                if(index < subLine.StartIndex) {
                    index = subLine.StartIndex;
                    trailing = false;
                }
                // The position just past a sub-line's end belongs to it only as a non-trailing
                // caret; otherwise the search moves on to the next sub-line.
                if(index >= subLine.StartIndex + subLine.Length && (trailing || index != subLine.StartIndex + subLine.Length))
                    continue;
                // End-of-sub-line caret: with a sub-line starting at 0 and length 5, index 5
                // becomes index 4 trailing.
                if(index >= subLine.StartIndex + subLine.Length) {
                    index--;
                    trailing = true;
                }
                int pos = 0;
                DocumentCharInfo[] infos = line.GetCharInfo(subLine, isRightToLeft);
                if(infos.Length > 0) {
                    DocumentCharInfo charInfo = infos[index - subLine.StartIndex];
                    pos = trailing ? charInfo.Trailing : charInfo.Leading;
                }
                // Far layouts mirror the position from the sub-line's right end, excluding its
                // extra width.
                if(IsFarTextPosition)
                    pos = subLine.Width - pos - subLine.ExtraWidth;
                pos = DocumentTextLayoutHelper.CheckPosition(pos, subLine.Width, isRightToLeft, HAlignment, IsFarTextPosition, TextXPos, TextAreaBounds.Width);
                return new Point(pos, yTop + i * line.FontHeight);
            }
            // An index past every sub-line places the caret at the end of the last one.
            DocumentSubLineInfo lastSubLine = line.SubLineList[lineCount - 1];
            int posFinal = DocumentTextLayoutHelper.CheckPosition(lastSubLine.Width, lastSubLine.Width, isRightToLeft, HAlignment, IsFarTextPosition, TextXPos, TextAreaBounds.Width);
            return new Point(posFinal, yTop + line.FontHeight * (lineCount - 1));
        }
        /// <summary>
        /// Returns the character whose span contains X, trailing when nearer its trailing edge;
        /// otherwise the character whose left edge is closest, or -1 for an empty sub-line.
        /// </summary>
        int GetCharIndexByPositionCore(DocumentLine line, DocumentSubLineInfo subLine, Point position, bool isRightToLeft, out bool trailing) {
            trailing = false;
            int minIndex = -1;
            int minDist = int.MaxValue;
            for(int i = subLine.StartIndex; i < subLine.StartIndex + subLine.Length; i++) {
                DocumentCharInfo info = line.GetCharInfo(subLine, isRightToLeft)[i - subLine.StartIndex];
                int start = Math.Min(info.Trailing, info.Leading);
                int end = Math.Max(info.Trailing, info.Leading);
                if(start <= position.X && position.X <= end) {
                    if(info.Trailing - position.X < position.X - info.Leading)
                        trailing = true;
                    return i;
                }
                int dist = Math.Abs(start - position.X);
                if(dist < minDist) {
                    minDist = dist;
                    minIndex = i;
                }
            }
            // When the closest character is the first one, trailing depends on which of its edges
            // is nearer; any other nearest character reports trailing.
            if(minIndex == subLine.StartIndex) {
                DocumentCharInfo info = line.GetCharInfo(subLine, isRightToLeft)[0];
                if(Math.Abs(info.Trailing - position.X) < Math.Abs(info.Leading - position.X))
                    trailing = true;
            } else trailing = true;
            return minIndex;
        }
        /// <summary>
        /// Mouse hit test within one sub-line: points left of it snap to the logical start in
        /// left-to-right text and to the end in right-to-left, and points past every character snap
        /// the opposite way.
        /// </summary>
        int GetCharIndexByMousePositionCore(DocumentLine line, DocumentSubLineInfo subLine, Point position, bool isRightToLeft, out bool trailing) {
            trailing = false;
            int start = subLine.StartIndex;
            int end = start + subLine.Length - 1;
            if(position.X < 0) {
                if(!IsRightToLeft)
                    return start;
                trailing = true;
                return end;
            }
            // A character containing X wins; trailing is chosen when X is nearer the trailing edge
            // than the leading one.
            for(int i = start; i <= end; i++) {
                DocumentCharInfo info = line.GetCharInfo(subLine, isRightToLeft)[i - start];
                int s = Math.Min(info.Trailing, info.Leading);
                int e = Math.Max(info.Trailing, info.Leading);
                if(s <= position.X && position.X <= e) {
                    if(info.Trailing - position.X < position.X - info.Leading)
                        trailing = true;
                    return i;
                }
            }
            if(IsRightToLeft)
                return start;
            trailing = true;
            return end;
        }
        /// <summary>
        /// Prompt text is never masked; otherwise each character is replaced by the owner's
        /// password character, keeping the length so indices still map one to one: "abc" with '*'
        /// becomes "***".
        /// </summary>
        string CheckDisplayText(string text, bool isPromptText) {
            if(isPromptText)
                return text;
            char passwordChar;
            if(!Owner.TryGetPasswordChar(out passwordChar))
                return text;
            int len = text.Length;
            char[] res = new char[len];
            for(int i = 0; i < len; i++) {
                res[i] = passwordChar;
            }
            return new string(res);
        }
        /// <summary>
        /// Paints block text and returns false only when the line has no blocks, which tells
        /// DrawDocument to draw the plain text instead.
        /// </summary>
        public virtual bool DrawBlocks(GraphicsCache cache, IntPtr hdc, Block[] blocks, Rectangle clipRect, Color foreColor, StringFormatInfo formatInfo) {
            if(blocks == null)
                return false;
            UserLookAndFeel lookAndFeel = Owner.LookAndFeel;
            for(int j = 0; j < blocks.Length; j++) {
                Block block = blocks[j];
                Segment[] segments = block.Segments;
                int count = segments.Length;
                if(count > 0) {
                    int blockStart = block.StartIndex;

                    // A block painter that reports having drawn the foreground fully replaces the
                    // default text drawing for the whole block.
                    if(block.Painter != null) {
                        block.Painter.SetParams(cache, hdc, this, formatInfo.StringFormat);
                        if(block.Painter.DrawForeground(block))
                            continue;
                    }
                    Color color = block.ForeColor;
                    // A block without its own color uses the document's fore color.
                    if(color.IsEmpty) color = foreColor;

                    for(int i = 0; i < count; i++) {
                        Segment seg = segments[i];
                        // Segment indices are line-based, so they are made relative to the block's
                        // start before cutting its text.
                        string text = block.Text.Substring(seg.StartIndex - blockStart, seg.Length);
                        Rectangle textBounds;
                        // Reads the bounds last stored by UpdateBlockTextBounds, the only method
                        // in this class that sets them, which DrawBackground calls.
                        textBounds = seg.TextBounds;
                        // Segments entirely left or right of the clip rectangle are skipped.
                        if(textBounds.X > clipRect.Right || textBounds.Right < clipRect.X)
                            continue;
                        DrawBlockPart(cache, hdc, seg, color, formatInfo, textBounds, clipRect, text, lookAndFeel);
                    }
                }
            }
            return true;
        }
        protected virtual void DrawBlockPart(GraphicsCache cache, IntPtr hdc, Segment segment, Color foreColor, StringFormatInfo format, Rectangle bounds, Rectangle clipBounds, string text, UserLookAndFeel lookAndFeel) {
            DrawLineCore(cache, hdc, text, bounds.Width, FontMetrics.Font, foreColor, format.StringFormat, bounds, clipBounds);
        }
        /// <summary>
        /// Draws a line without blocks one sub-line at a time, masking each part as needed.
        /// </summary>
        public virtual void DrawText(GraphicsCache cache, IntPtr hdc, DocumentLine line, Rectangle bounds, Color foreColor, StringFormat stringFormat) {
            if(line.SubLineList == null)
                return;
            var rect = bounds;
            // For Far layouts the bounds X is the right edge, so the rectangle is moved left by
            // its width.
            if(IsFarTextPosition)
                rect.X -= rect.Width;
            for(int i = 0; i < line.SubLineCount; i++) {
                DocumentSubLineInfo subLine = line.SubLineList[i];
                string str = line.Text.Substring(subLine.StartIndex, subLine.Length);
                DrawLineCore(cache, hdc, CheckDisplayText(str, line.IsPromptText), subLine.Width, FontMetrics.Font, foreColor, stringFormat, rect, rect);
                // Rows advance by the font height from FontMetrics, not by the customized
                // LineHeight.
                rect.Y += FontMetrics.Height;
            }
        }
        /// <summary>
        /// Paints block backgrounds for lines intersecting the text area, recalculating dirty lines
        /// first and refreshing segment bounds for the current offset before painting.
        /// </summary>
        protected internal void DrawBackground(GraphicsCache cache, List<DocumentLine> lines, Point offset, bool useClipping) {
            GraphicsClipState state = null;
            Rectangle clipRect = this.TextAreaBounds;
            if(useClipping)
                state = cache.SaveAndSetClip(clipRect, true);
            StringAlignment actualAlign = ActualTextPosition;
            for(int i = 0; i < lines.Count; i++) {
                DocumentLine line = lines[i];
                int localTop = line.Top;
                // Vertical visibility is tested in scrolled coordinates, while the unscrolled
                // localTop is what gets passed to UpdateBlockTextBounds.
                int engTop = offset.Y + line.Top;
                if(clipRect.Bottom < engTop)
                    continue;
                if(clipRect.Y > engTop + line.Size.Height)
                    continue;                
                if(line.IsDirty)
                    CalculateLineCore(cache, line, i);
                Block[] blocks = line.Blocks;
                if(blocks != null) {
                    for(int j = 0; j < blocks.Length; j++) {
                        Block block = blocks[j];
                        Segment[] segments = block.Segments;
                        if(segments != null && block.Segments.Length > 0) {
                            UpdateBlockTextBounds(block, localTop, offset, actualAlign);
                            // A block painter that draws the background itself skips the default
                            // fill.
                            if(block.Painter != null) {
                                block.Painter.SetParams(cache, IntPtr.Zero, this, null);
                                if(block.Painter.DrawBackground(block))
                                    continue;
                            }
                            if(!block.BackColor.IsEmpty) {
                                for(int k = 0; k < block.Segments.Length; k++) {
                                    Segment seg = block.Segments[k];
                                    // Each segment is filled over its padded bounds with no corner
                                    // rounding, using GDI+ since no hdc is passed.
                                    FillRectangleCore(cache, IntPtr.Zero, block.BackColor, seg.Bounds, 0);
                                }
                            }
                        }
                    }
                }
            }
            // The clip saved at the start is restored only when clipping was applied.
            if(useClipping)
                cache.RestoreClipRelease(state);
        }
        protected internal Point GetScrolledTextPosition() {
            return new Point(TextXPos, ScrollPosition.Y);
        }
        /// <summary>
        /// Paints all lines through one hdc taken for the whole pass and released in finally;
        /// blocks are drawn where present, otherwise plain sub-line text.
        /// </summary>
        protected internal void DrawDocument(GraphicsCache cache, List<DocumentLine> lines, Color foreColor, int width, Point position, bool useClipping = true) {
            int linesCount = lines.Count;
            if(linesCount == 0)
                return;
            Rectangle viewBounds = TextAreaBounds;
            using(var format = CreateStringFormat()) {
                var formatInfo = new StringFormatInfo(format);
                IntPtr hdc = GetHdc(cache);
                try {
                    for(int i = 0; i < linesCount; i++) {
                        DocumentLine line = lines[i];
                        if(!IsLineVisible(line, i))
                            continue;
                        int localTop = position.Y + line.Top;
                        Rectangle bounds = new Rectangle(position.X, localTop, width, line.Size.Height);
                        // Line additions are drawn before the viewport check, so they are drawn
                        // even for lines outside the text area.
                        DrawLineAdditions(cache, line, i, bounds);
                        if(useClipping) {
                            if(viewBounds.Bottom < localTop)
                                continue;
                            if(viewBounds.Y > localTop + line.Size.Height)
                                continue;
                        }
                        // Empty lines are skipped only after their additions, so an empty line can
                        // still get additions.
                        if(string.IsNullOrEmpty(line.Text)) continue;
                        // Dirty lines are recalculated with the already acquired hdc rather than
                        // taking a second one.
                        if(line.IsDirty)
                            CalculateLineCore(cache, hdc, line, i);
                        if(!DrawBlocks(cache, hdc, line.Blocks, viewBounds, foreColor, formatInfo))
                            DrawText(cache, hdc, line, bounds, foreColor, format);
                    }
                }
                finally {
                    ReleaseHdc(cache, hdc);
                }
            }
        }
        /// <summary>
        /// Overridable hooks: every line counts as visible, and there are no additions by default.
        /// </summary>
        protected virtual bool IsLineVisible(DocumentLine line, int index) {
            return true;
        }
        protected virtual void DrawLineAdditions(GraphicsCache cache, DocumentLine line, int index, Rectangle rect) {
        }
        /// <summary>
        /// Lays the lines out top to bottom, accumulating each line's top, and returns the widest
        /// line as adjusted by the owner.
        /// </summary>
        public int Calculate(GraphicsCache cache, List<DocumentLine> lines) {
            int maxWidth = 0;
            Rectangle viewBounds = this.TextAreaBounds;
            int maxLineWidth = TextAreaBounds.Width;
            // Without word wrap the layout width is Int32.MaxValue, so lines never break.
            int width = Owner.WordWrap ? maxLineWidth : Int32.MaxValue;
            int localTop = 0;
            int lineHeight = Owner.CalculateLineHeight(cache);
            int scrollY = ScrollPosition.Y;
            IntPtr hdc = GetHdc(cache);
            try {
                Font font = FontMetrics.Font;
                for(int i = 0, linesCount = lines.Count; i < linesCount; i++) {
                    DocumentLine line = lines[i];
                    // Lines a subclass hides are marked dirty and skipped without advancing the
                    // running top.
                    if(!IsLineVisible(line, i)) {
                        line.SetDirty();
                        continue;
                    }
                    // When the owner reports a fixed line height, lines outside the viewport get a
                    // zero-width placeholder of that height and stay dirty, so drawing
                    // recalculates them only when they scroll into view.
                    if(lineHeight > 0) {
                        if(viewBounds.Bottom < localTop + scrollY || viewBounds.Y > localTop + scrollY + lineHeight) {
                            line.Size = new Size(0, lineHeight);
                            line.FontHeight = lineHeight;
                            line.Top = localTop;
                            line.IsDirty = true;
                            localTop += lineHeight;
                            continue;
                        }
                    }
                    CalculateLineCore(cache, hdc, font, line, localTop, maxLineWidth, width, i);
                    maxWidth = Math.Max(maxWidth, line.Size.Width);
                    localTop += line.Size.Height;
                }
            }
            finally {
                ReleaseHdc(cache, hdc);
            }
            // Placeholder lines contribute zero width, so the maximum reflects only the lines
            // actually measured.
            return Owner.GetDocumentMaxWidth(cache, maxWidth);
        }
        /// <summary>
        /// Convenience overloads: the first takes and releases its own hdc, the second reads the
        /// line's stored top and the current wrap width.
        /// </summary>
        protected internal virtual void CalculateLineCore(GraphicsCache cache, DocumentLine line, int lineIndex) {
            IntPtr hdc = GetHdc(cache);
            try {
                CalculateLineCore(cache, hdc, line, lineIndex);
            }
            finally {
                ReleaseHdc(cache, hdc);
            }
        }
        protected internal virtual void CalculateLineCore(GraphicsCache cache, IntPtr hdc, DocumentLine line, int lineIndex) {
            int textAreaWidth = TextAreaBounds.Width;
            int width = Owner.WordWrap ? textAreaWidth : Int32.MaxValue;
            CalculateLineCore(cache, hdc, FontMetrics.Font, line, line.Top, textAreaWidth, width, lineIndex);
        }
        /// <summary>
        /// Builds the line's blocks, reshapes its text only when character infos are missing, then
        /// places it; clearing IsDirty afterwards is what stops drawing from recalculating the line
        /// again.
        /// </summary>
        protected internal virtual void CalculateLineCore(GraphicsCache cache, IntPtr hdc, Font font, DocumentLine line, int top, int textAreaWidth, int maxWidth, int index) {
            Calculator.CreateLineBlocks(line, index);
            if(ShouldUpdateLine(line))
                using(BaseStringInfo stringInfo = GetStringInfo(cache, hdc, line.GetDisplayText(), -1, font, line.IsPromptText))
                    stringInfo.UpdateLine(cache, line, maxWidth);
            Calculator.UpdateLineBounds(cache, line, index, top, textAreaWidth, maxWidth);
            line.IsDirty = false;
        }
        protected internal DocumentLayoutCalculator Calculator {
            get {
                if(calculator == null)
                    calculator = CreateDocumentLayoutCalculator();
                return calculator;
            }
        }
        protected virtual DocumentLayoutCalculator CreateDocumentLayoutCalculator() {
            return new DocumentLayoutCalculator(this);
        }
        internal StringTrimming Trimming { get; set; }
        /// <summary>
        /// Builds the format used for block painting: trailing spaces are always measured, wrapping
        /// is disabled for single-line editors, and right-to-left is passed as a GDI+ direction
        /// flag.
        /// </summary>
        protected internal StringFormat CreateStringFormat() {
            var result = new StringFormat();
            result.FormatFlags = StringFormatFlags.MeasureTrailingSpaces;
            result.Trimming = Trimming;
            if(!Owner.Multiline)
                result.FormatFlags |= StringFormatFlags.NoWrap;
            if(this.IsRightToLeft)
                result.FormatFlags |= StringFormatFlags.DirectionRightToLeft;
            // The logical alignment is passed unchanged; with the right-to-left flag set, GDI+
            // itself places Near on the right.
            switch(HAlignment) {
                case HorzAlignment.Center:
                    result.Alignment = StringAlignment.Center;
                    break;
                case HorzAlignment.Far:
                    result.Alignment = StringAlignment.Far;
                    break;
                default:
                    result.Alignment = StringAlignment.Near;
                    break;
            }
            return result;
        }
        /// <summary>
        /// A zero hdc draws through the cache's Graphics; otherwise a temporary Graphics is created
        /// over the hdc and disposed after drawing.
        /// </summary>
        protected internal virtual void DrawBitmapCore(GraphicsCache cache, IntPtr hdc, Bitmap bmp, RectangleF destRect, RectangleF srcRect) {
            if(hdc == IntPtr.Zero) {
                cache.DrawImage(bmp, destRect, srcRect, GraphicsUnit.Pixel);
                return;
            }
            using(Graphics g = Graphics.FromHdc(hdc))
                g.DrawImage(bmp, destRect, srcRect, GraphicsUnit.Pixel);
        }
        /// <summary>
        /// Same choice as DrawBitmapCore, wrapping the temporary Graphics in its own cache.
        /// </summary>
        protected internal virtual void DrawSvgBitmap(GraphicsCache cache, IntPtr hdc, SvgBitmap svgBitmap, RectangleF destRect) {
            if(hdc == IntPtr.Zero) {
                DrawSvgBitmapCore(cache, svgBitmap, destRect);
                return;
            }
            using(Graphics g = Graphics.FromHdc(hdc))
            using(GraphicsCache newCache = new GraphicsCache(g)) {
                DrawSvgBitmapCore(newCache, svgBitmap, destRect);
            }
        }
        protected internal virtual void DrawSvgBitmapCore(GraphicsCache cache, SvgBitmap svgBitmap, RectangleF destRect) {
            GraphicsCacheSvgWrapper cacheWrapper = new GraphicsCacheSvgWrapper(cache);
            var d = cacheWrapper.Save();
            try {
                // The image is scaled by the ratio of target height to image height, so width
                // follows the same factor and the aspect ratio is kept.
                double scaleFactor = destRect.Height / svgBitmap.SvgImage.Height;
                // The translation moves the image origin to the target corner and is undone
                // afterwards; the saved state is restored in finally even if rendering throws.
                cache.TranslateTransform(destRect.X, destRect.Y);
                ISvgPaletteProvider paletteProvider = SvgPaletteHelper.GetSvgPalette(Owner.LookAndFeel, ObjectState.Normal);
                svgBitmap.RenderToSvgGraphics(cacheWrapper, paletteProvider, scaleFactor);
                cache.TranslateTransform(-destRect.X, -destRect.Y);
            }
            finally {
                cacheWrapper.Restore(d);
                cacheWrapper.Dispose();
            }
        }
        protected internal virtual void FillRectangleCore(GraphicsCache cache, IntPtr hdc, Color color, RectangleF rect, int cornerRadius) {
            // Colors are first resolved through the skin helper for the current look and feel.
            color = DXSkinColorHelper.GetDXSkinColor(color, Owner.LookAndFeel);
            if(hdc == IntPtr.Zero) {
                if(cornerRadius <= 0)
                    cache.FillRectangle(color, rect);
                else
                    cache.FillRoundedRectangle(color, Rectangle.Round(rect), new CornerRadius(cornerRadius));
            }
            else {
                // Square fills on a raw hdc use a GDI brush that is created and deleted within the
                // call; rounded fills need GDI+.
                if(cornerRadius <= 0) {
                    IntPtr br = NativeMethods.CreateSolidBrush(ColorTranslator.ToWin32(color));
                    NativeMethods.RECT rc = new NativeMethods.RECT((int)rect.X, (int)rect.Y, (int)rect.Right, (int)rect.Bottom);
                    NativeMethods.FillRect(hdc, ref rc, br);
                    NativeMethods.DeleteObject(br);
                }
                else {
                    using(Graphics g = Graphics.FromHdc(hdc))
                    using(GraphicsCache newCache = new GraphicsCache(g)) {
                        newCache.FillRoundedRectangle(color, Rectangle.Round(rect), new CornerRadius(cornerRadius));
                    }
                }
            }
        }
        /// <summary>
        /// Outlines go through GDI+ unless an hdc is given and the outline is a square one pixel
        /// wide, which GDI's FrameRect can draw.
        /// </summary>
        protected internal virtual void DrawRectangleCore(GraphicsCache cache, IntPtr hdc, Color color, int width, RectangleF rect, int cornerRadius) {
            color = DXSkinColorHelper.GetDXSkinColor(color, Owner.LookAndFeel);
            if(hdc == IntPtr.Zero) {
                if (cornerRadius <= 0) 
                    cache.DrawRoundedRectangle(color, width, Rectangle.Round(rect), new CornerRadius(0));
                else  
                    cache.DrawRoundedRectangle(color, width, Rectangle.Round(rect), new CornerRadius(cornerRadius));
            }
            else {
                if (cornerRadius <= 0 && width == 1) {
                    IntPtr br = NativeMethods.CreateSolidBrush(ColorTranslator.ToWin32(color));
                    NativeMethods.RECT rc = new NativeMethods.RECT((int)rect.X, (int)rect.Y, (int)rect.Right, (int)rect.Bottom);
                    NativeMethods.FrameRect(hdc, ref rc, br);
                    NativeMethods.DeleteObject(br);
                }
                else {
                    using(Graphics g = Graphics.FromHdc(hdc))
                    using(GraphicsCache newCache = new GraphicsCache(g)) {
                        newCache.DrawRoundedRectangle(color, width, Rectangle.Round(rect), new CornerRadius(cornerRadius));
                    }
                }
            }
        }
        /// <summary>
        /// Creates a memory device context with a 32-bit DIB selected into it; the negative height
        /// makes the bitmap top-down, and the caller owns both the returned context and the dib.
        /// </summary>
        IntPtr CreateMemoryHdc(int width, int height, out IntPtr dib) {
            IntPtr memoryHdc = NativeMethods.CreateCompatibleDC(IntPtr.Zero);
            NativeMethods.SetBkMode(memoryHdc, 1);
            NativeMethods.BITMAPINFO_SMALL bi = new NativeMethods.BITMAPINFO_SMALL();
            bi.biSize = Marshal.SizeOf(bi);
            bi.biWidth = width;
            bi.biHeight = -height;
            bi.biPlanes = 1;
            bi.biBitCount = 32;
            bi.biCompression = NativeMethods.BI_RGB;
            dib = NativeMethods.CreateDIBSection(IntPtr.Zero, ref bi, NativeMethods.DIB_RGB_COLORS, 0, IntPtr.Zero, 0);
            NativeMethods.SelectObject(memoryHdc, dib);
            return memoryHdc;
        }
        /// <summary>
        /// Draws block text: without an hdc through GDI+ DrawString; with one, through the
        /// Uniscribe path.
        /// </summary>
        protected internal virtual void DrawBlockTextCore(GraphicsCache cache, IntPtr hdc, string text, Font font, Rectangle bounds, Color foreColor, StringFormat format) {
            if(hdc == IntPtr.Zero) {
                if(font == null)
                    font = FontMetrics.Font;
                cache.DrawString(text, font, foreColor, bounds, format);
            }
            else {
                // A supplied font goes through XPaint.TryScaleFont with the owner's DPI factor
                // before drawing to the hdc, while the fallback FontMetrics.Font is used as is.
                if(font == null)
                    font = FontMetrics.Font;
                else
                    font = XPaint.TryScaleFont(font, Owner.ScaleDPI.ScaleDpi);
                DrawLineCore(cache, hdc, text, bounds.Width, font, foreColor, format, bounds, bounds);
            }
        }
        /// <summary>
        /// Selects the font into the hdc, shapes the text to the given width, resolves the skin
        /// color and draws, restoring the previous font in finally; a null font draws nothing.
        /// </summary>
        void DrawLineCore(GraphicsCache cache, IntPtr hdc, string text, int textWidth, Font font, Color foreColor, StringFormat format, Rectangle bounds, Rectangle clipBounds) {
            if(font == null)
                return;
            IntPtr oldFont = NativeMethods.SelectObject(hdc, GDIFontHandle.GetOrCreate(font));
            try {
                using(UniscribeStringInfo stringInfo = GetStringInfoCore(hdc, text, textWidth)) {
                    foreColor = DXSkinColorHelper.GetDXSkinColor(foreColor, Owner.LookAndFeel);
                    stringInfo.Draw(cache, hdc, bounds, clipBounds, foreColor, format);
                }
            }
            finally {
                NativeMethods.SelectObject(hdc, oldFont);
            }
        }
        /// <summary>
        /// Clips to a single rectangle through the region path.
        /// </summary>
        public virtual void SetClip(GraphicsCache cache, RectangleF bounds) {
            List<RectangleF> list = new List<RectangleF>() { bounds };
            SetClipRegion(cache, list);
        }
        /// <summary>
        /// Applies the union of the rectangles both as a GDI clip region on the hdc and as a GDI+
        /// clip path on the Graphics, so native and managed drawing are limited to the same area;
        /// an empty list changes nothing.
        /// </summary>
        public virtual void SetClipRegion(GraphicsCache cache, List<RectangleF> rects) {
            int count = rects.Count;
            if(count == 0) return;
            
            IntPtr hdc = cache.Graphics.GetHdc();
            
            GraphicsPath clipGraphicsPath = new GraphicsPath();
            try {
                    Rectangle r = Rectangle.Round(rects[0]);

                    // The first rectangle seeds the region and every further one is OR-combined
                    // into it, with each temporary region deleted straight away.
                    IntPtr rgn = NativeMethods.CreateRectRgn(r);
                    clipGraphicsPath.AddRectangle(r);
                    for(int i = 1; i < count; i++) {
                        r = Rectangle.Round(rects[i]);

                            clipGraphicsPath.AddRectangle(r);
                        
                        IntPtr newRgn = NativeMethods.CreateRectRgn(r);
                        NativeMethods.CombineRgn(rgn, rgn, newRgn, NativeMethods.RGN_OR);
                        NativeMethods.DeleteObject(newRgn);
                    }
                    // SelectClipRgn keeps its own copy of the region, so the handle can be deleted
                    // immediately after selecting it.
                    NativeMethods.SelectClipRgn(hdc, rgn);
                    NativeMethods.DeleteObject(rgn);
            }
            finally {
                cache.Graphics.ReleaseHdc(hdc);
            }
            // The GDI+ clip is set only after the hdc is released, because the Graphics cannot be
            // used while its hdc is held.
            cache.Graphics.SetClip(clipGraphicsPath);
            clipGraphicsPath.Dispose();

        }
    }
}
