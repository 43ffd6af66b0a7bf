/*
 * Measures each document line for the text editor, filling in its size, top, font height and
 * number of wrapped sub-lines. UpdateLineBounds chooses one of four paths. An empty line takes the
 * line height, and a line with highlight blocks is laid out block by block. With DirectX painting
 * the display text is measured directly; otherwise the cached GDI sub-line list gives the size.
 * CreateLineBlocks builds the blocks by raising the owner's custom highlight event and filling
 * gaps with plain blocks. CalculateLineBlocks flows block segments across rows, then
 * CheckLineBlockBounds attaches segments to rows, aligns them vertically and reorders them by
 * visual position when needed.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.TextEdit;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.TextEditController.Win32;

namespace DevExpress.XtraEditors.TextEditController.InputHandler {
    internal class DocumentLayoutCalculator {
        public readonly UniscribeTextProvider Provider;

        public DocumentLayoutCalculator(UniscribeTextProvider provider) {
            Provider = provider;
        }
        public virtual void UpdateLineBounds(GraphicsCache cache, DocumentLine line, int index, int top, int textAreaWidth, int maxWidth) {
            // The sub-line list is refreshed for the new width first, because the plain GDI branch
            // below reads SubLineList and SubLineCount from it.
            SetLineMaxWidth(line, maxWidth, Provider.IsRightToLeft);
            // Without word wrap the layout width is MaxWidth (1000000), so in practice no row
            // breaks.
            int fullBoundsWidth = Provider.Owner.WordWrap ? textAreaWidth : MaxWidth;
            Size size;
            GDIFontMetrics font = Provider.FontMetrics;
            // The loop runs only once; it exists so each branch can break out with its size.
            // Branches are tried in order and the first one that matches wins.
            while(true) {
                if(String.IsNullOrEmpty(line.Text)) {
                    size = new Size(0, Provider.LineHeight);
                    break;
                }
                if(line.Blocks != null) {
                    size = CalculateLineBlocks(cache, line, fullBoundsWidth, Provider, out int lineCount);
                    line.SubLineCount = lineCount;
                    break;
                }
                if(cache.UseDirectXPaint) {
                    using(StringFormat format = Provider.CreateStringFormat()) {
                        using(var changer = SafeForcedXPaintDpiChange.Create(cache)) {
                            string text = line.GetDisplayText();
                            // The DirectX branch always ends the loop. SubLineCount is updated
                            // only when the paint object is a DirectXPaint; otherwise the count
                            // from SetLineMaxWidth stays.
                            size = cache.Paint.CalcTextSize(cache.Graphics, line.GetDisplayText(), font.Font, format, fullBoundsWidth).ToSize();
                            DirectXPaint paint = cache.Paint as DirectXPaint;
                            if(paint != null) {
                                var lines = DWriteProvider.Default.CalcTextLineMetrics(text, font.Font, fullBoundsWidth, DWriteProvider.LayoutMaxSize,
                                    fullBoundsWidth, new StringFormatInfo(format), paint.UseGdiCompatibleFont, paint.TabWidth);
                                line.SubLineCount = lines.Length;
                            }
                            break;
                        }
                    }
                }
                int maxWidthLocal = 0;
                int lineCountLocal = line.SubLineCount;
                for(int k = 0; k < lineCountLocal; k++) {
                    DocumentSubLineInfo info = line.SubLineList[k];
                    maxWidthLocal = Math.Max(maxWidthLocal, info.Width);
                }
                // Width is the widest sub-line and height is one font height per sub-line. For
                // example, widths 120, 80 and 95 over 3 rows with font height 16 give 120 x 48.
                size = new Size(maxWidthLocal, lineCountLocal * font.Height);
                break;
            }
            int fontHeight = font.Height;
            line.FontHeight = fontHeight;
            // A measured height below the font height, including the zero height of zero
            // sub-lines, is raised to the font height.
            if(size.Height < fontHeight)
                size.Height = fontHeight;
            line.Size = size;
            line.Top = top;
        }
        Size CalculateLineBlocks(GraphicsCache cache, DocumentLine line, int maxWidth, UniscribeTextProvider provider, out int lineCount) {
            lineCount = 0;
            // A width of zero or less gives an empty size and zero sub-lines.
            if(maxWidth <= 0)
                return Size.Empty;
            GDIFontMetrics font = provider.FontMetrics;
            // A customized line height becomes the minimum height of every row; zero means there
            // is no minimum.
            int defaultHeightFromLine = provider.IsLineHeightCustomized ? provider.LineHeight : 0;
            int c = maxWidth; // available context
            // c is the width still free on the current row, so maxWidth - c is the width already
            // used.
            int currentHeight = 0, currentMaxContentHeight = 0;
            int lineTop = 0;
            Block[] blocks = line.Blocks;
            string text = line.GetDisplayText();
            int lineWidth = 0;
            int subLineIndex = 0;
            Segment segment;
            Size partSize;
            List<LineSizeInfo> lineSizeList = new List<LineSizeInfo>();
            DirectXPaint dxPaint = cache.Paint as DirectXPaint;
            using(StringFormat format = Provider.CreateStringFormat()) {
                StringFormatInfo formatInfo = new StringFormatInfo(format);
                // Global positions are computed before layout so that CheckLineBlockBounds can
                // detect visual reordering.
                UpdateBlocksGlobalPosition(cache, line, blocks, text, font.Font, formatInfo);
                for(int i = 0; i < blocks.Length; i++) {
                    Block block = blocks[i];
                    Padding padding = block.Padding;
                    // Padding is DPI-scaled unless all four sides are zero.
                    if(padding.All != 0) {
                        padding = ScaleDPI.ScalePadding(padding);
                    }
                    string blockText = text.Substring(block.StartIndex, block.Length);
                    int partCount;
                    // The first part may use only the room left on this row minus the horizontal
                    // padding; later parts may use the full maxWidth.
                    Segment[] blockParts = CalculateBlockPartsCore(line, block, blockText, font, dxPaint, formatInfo,
                        maxWidth, c - padding.Horizontal, out partCount);
                    block.IsReady = false;
                    // Parts skipped as empty leave unused slots, so the array is trimmed to
                    // partCount before it is stored.
                    if(partCount == blockParts.Length)
                        block.Segments = blockParts;
                    else {
                        Segment[] parts = new Segment[partCount];
                        for(int j = 0; j < partCount; j++) {
                            parts[j] = blockParts[j];
                        }
                        block.Segments = parts;
                    }
                    if(partCount != 0) {
                        block.Text = blockText;
                        segment = block.Segments[0];
                        partSize = segment.Size;
                        // new line
                        bool fit = (partSize.Width + padding.Horizontal <= c);
                        // If the first part does not fit in the room left, the current row is
                        // closed with its used width and height, and a new row starts at full
                        // width.
                        if(!fit) {
                            lineSizeList.Add(new LineSizeInfo(maxWidth - c, currentHeight, currentMaxContentHeight));
                            lineTop += currentHeight;
                            subLineIndex++;
                            c = maxWidth;
                            currentHeight = 0;
                            currentMaxContentHeight = 0;
                        }
                        // align
                        segment.LocalTextBounds = new Rectangle(maxWidth - c + padding.Left, lineTop + padding.Top, partSize.Width, partSize.Height);
                        c -= partSize.Width + padding.Horizontal;
                        segment.SubLineIndex = subLineIndex;
                        // contentHeight is the block's scaled content height, or the font height
                        // if it has none. Row height is the tallest content plus vertical padding
                        // seen so far, and never less than the customized line height.
                        int contentHeight = block.ContentSize.Height > 0 ? ScaleDPI.ScaleHorizontal(block.ContentSize.Height) : font.Height;
                        if(contentHeight > currentMaxContentHeight) {
                            currentMaxContentHeight = contentHeight;
                        }
                        int allHeight = contentHeight + padding.Vertical;
                        if(allHeight > currentHeight) {
                            currentHeight = allHeight;
                        }
                        if(defaultHeightFromLine > currentHeight) {
                            currentHeight = defaultHeightFromLine;
                        }
                        int height = currentHeight;
                        // A block that spans several parts closes the row after its first part,
                        // and the next row starts with this block's height.
                        if(partCount > 1) {
                            lineSizeList.Add(new LineSizeInfo(maxWidth - c, currentHeight, currentMaxContentHeight));
                            subLineIndex++;
                            currentHeight = allHeight;
                            currentMaxContentHeight = contentHeight;
                            c = maxWidth;
                        }
                        for(int j = 1; j < partCount; j++) {
                            // The first continuation row moves down by the height of the row just
                            // closed; later rows move down by currentHeight, which now holds this
                            // block's height.
                            lineTop += j == 1 ? height : currentHeight;
                            segment = block.Segments[j];
                            partSize = segment.Size;
                            segment.LocalTextBounds = new Rectangle(padding.Left, lineTop + padding.Top, partSize.Width, partSize.Height);
                            segment.SubLineIndex = subLineIndex;
                            // Each continuation part starts a row at the left padding, and c
                            // becomes the room left after it. Every part except the last closes
                            // its own row.
                            c = maxWidth - partSize.Width - padding.Horizontal;
                            if(j != partCount - 1) {
                                lineSizeList.Add(new LineSizeInfo(maxWidth - c, currentHeight, currentMaxContentHeight));
                                subLineIndex++;
                            }
                        }
                        int width = maxWidth - c;
                        if(width > lineWidth) {
                            lineWidth = width;
                        }
                        // A row that is filled exactly or overfilled is closed at once, so the
                        // next block starts on a fresh row.
                        if(c <= 0) {
                            lineSizeList.Add(new LineSizeInfo(width, currentHeight, currentMaxContentHeight));
                            subLineIndex++;
                            c = maxWidth;
                            lineTop += currentHeight;
                            currentHeight = 0;
                            currentMaxContentHeight = 0;
                        }
                    }
                }
            }
            // last line
            if(c <= maxWidth) {
                lineSizeList.Add(new LineSizeInfo(maxWidth - c, currentHeight, currentMaxContentHeight));
            }
            CheckLineBlockBounds(blocks, lineSizeList);
            // The open row's height is added only if it was not already added when c reached zero.
            if(c > 0) {
                lineTop += currentHeight;
            }
            lineCount = subLineIndex + 1;
            return new Size(lineWidth, lineTop);
        }
        void UpdateBlocksGlobalPosition(GraphicsCache cache, DocumentLine line, Block[] blocks, string text, Font font, StringFormatInfo format) {
            // Each block's position is sampled at its middle character; for example, start 10 and
            // length 6 give index 13.
            int c = blocks.Length;
            int[] indexes = new int[c];
            for(int i = 0; i < c; i++) {
                Block block = blocks[i];
                indexes[i] = block.StartIndex + block.Length / 2;
            }
            DirectXPaint dxPaint = cache.Paint as DirectXPaint;
            if(dxPaint != null) {
                float[] leadingList = dxPaint.GetCharPositions(text, font, format, indexes, out int[] _);
                // If DirectX returns no positions, the blocks keep their previous GlobalPosition
                // values.
                if(leadingList == null)
                    return;
                for(int i = 0; i < c; i++) {
                    blocks[i].GlobalPosition = leadingList[i];
                }
            }
            else {
                for(int i = 0; i < c; i++) {
                    // The GDI path reads the leading x of the sampled character from the line's
                    // character infos.
                    blocks[i].GlobalPosition = line.CharInfos[indexes[i]].Leading;
                }
            }
        }
        void CheckLineBlockBounds(Block[] blocks, List<LineSizeInfo> lineSizeList) {
            List<Segment> partList = new List<Segment>();
            bool needResort = false;
            float lastPosition = -1;
            for(int i = 0; i < blocks.Length; i++) {
                Block block = blocks[i];
                int bottomPadding = block.Padding.Bottom;
                if(bottomPadding != 0) {
                    bottomPadding = ScaleDPI.ScaleVertical(bottomPadding);
                }
                Segment[] segments = block.Segments;
                float globalPosition = block.GlobalPosition;
                // A block whose sampled position is left of the previous block's means visual
                // order differs from logical order, so the rows must be re-sorted.
                if(globalPosition < lastPosition)
                    needResort = true;
                lastPosition = globalPosition;
                for(int j = 0; j < segments.Length; j++) {
                    Segment part = segments[j];
                    LineSizeInfo subLineInfo = lineSizeList[part.SubLineIndex];
                    subLineInfo.Segments.Add(part);
                    part.SubLineSize = subLineInfo;
                    part.GlobalIndex = i;
                    part.GlobalPosition = globalPosition;

                    Rectangle bounds = part.LocalTextBounds;
                    // Shifts the segment so that its bottom sits on the bottom of the row's
                    // content band, which is centred in the row, raised by the bottom padding. For
                    // example, row height 30, content height 20, segment height 16 and bottom
                    // padding 2 add 5 + 20 - 16 - 2 = 7.
                    bounds.Y += (subLineInfo.Height - subLineInfo.ContentHeight) / 2 + subLineInfo.ContentHeight - bounds.Height - bottomPadding;
                    part.LocalTextBounds = bounds;
                }
            }
            if(!needResort)
                return;
            // update blocks segment position inside each sub line
            for(int i = 0; i < lineSizeList.Count; i++) {
                LineSizeInfo sub = lineSizeList[i];
                var segments = sub.Segments;
                int c = segments.Count;
                if(c >= 2) {
                    // Segments are ordered by sampled position with ties broken by block index,
                    // then packed from x = 0 using only their widths.
                    segments.Sort((s1, s2) => {
                        if(s1.GlobalPosition != s2.GlobalPosition) {
                            return s1.GlobalPosition > s2.GlobalPosition ? 1 : -1;
                        }
                        return s1.GlobalIndex > s2.GlobalIndex ? 1 : -1;
                    });
                    int x = 0;
                    for(int j = 0; j < c; j++) {
                        Segment segment = segments[j];
                        Rectangle bounds = segment.LocalTextBounds;
                        bounds.X = x;
                        segment.LocalTextBounds = bounds;
                        x += bounds.Width;
                    }
                }
            }
        }
        ScaleHelper ScaleDPI { get { return Provider.Owner.ScaleDPI; } }
        Segment[] CalculateBlockPartsCore(DocumentLine line, Block block, string blockText, GDIFontMetrics fontProvider, DirectXPaint dxPaint, StringFormatInfo formatInfo, int maxWidth, int curMaxWidth, out int partCount) {
            // A block with a content size becomes one segment of the DPI-scaled content size. Its
            // BestWidth records the width its text would take unwrapped.
            if(!block.ContentSize.IsEmpty) {
                Segment segment1 = new Segment();
                segment1.StartIndex = block.StartIndex;
                segment1.Length = block.Length;
                Size size = ScaleDPI.ScaleSize(block.ContentSize);
                segment1.Size = size;
                partCount = 1;
                int bestWidth = 0;
                if(dxPaint != null) {
                    // Measured with unbounded width, so the first line metric is the full
                    // single-line width; if no metric is returned, the content width is used.
                    var lines = dxPaint.CalcTextLineMetrics(blockText, fontProvider.Font, Int32.MaxValue, 1000f, Int32.MaxValue, formatInfo);
                    bestWidth = lines.Length > 0 ? (int)lines[0].Size.Width : size.Width;
                }
                else {
                    int endOffset = block.StartIndex + block.Length;
                    bestWidth += line.GetSegmentWidth(block.StartIndex, endOffset, Provider.Owner.TabSpaceCount, -1);
                }
                segment1.BestWidth = bestWidth;
                return new Segment[] { segment1 };
            }
            partCount = 0;
            if(dxPaint != null) {
                var lines = dxPaint.CalcTextLineMetrics(blockText, fontProvider.Font, maxWidth, 1000f, curMaxWidth, formatInfo);
                int count = lines.Length;
                Segment[] parts = new Segment[count];
                for(int i = 0; i < count; i++) {
                    DirectXTextLineMetrics textSegment = lines[i];
                    int length = textSegment.Length;
                    SizeF size = textSegment.Size;
                    // Lines with zero length or zero width are skipped, so partCount can end up
                    // smaller than the array length.
                    if(length == 0 || size.Width == 0.0f) {
                        continue;
                    }
                    var segment = new Segment();
                    segment.StartIndex = textSegment.StartIndex + block.StartIndex;
                    segment.Length = length;
                    segment.Size = new Size((int)size.Width, (int)size.Height);
                    parts[partCount] = segment;
                    partCount++;
                }
                return parts;
            }
            else {
                DocumentSubLineInfo[] subLineInfo;
                int count;
                if(Provider.Owner.WordWrap) {
                    // With word wrap, the block's inclusive range from start to start + length - 1
                    // is split using both widths; without word wrap the whole block is one part.
                    subLineInfo = DocumentTextLayoutHelper.PopulateSubLineListCore(null, line.CharInfos, maxWidth, curMaxWidth, block.StartIndex, block.StartIndex + blockText.Length - 1, 0, out count);
                }
                else {
                    subLineInfo = new DocumentSubLineInfo[] {
                        new DocumentSubLineInfo(block.StartIndex, block.Length)
                    };
                    count = 1;
                }
                Segment[] parts = new Segment[count];
                for(int i = 0; i < count; i++) {
                    DocumentSubLineInfo subInfo = subLineInfo[i];
                    int partLength = subInfo.Length;
                    if(partLength == 0) {
                        continue;
                    }
                    var segment = new Segment();
                    segment.StartIndex = subInfo.StartIndex;
                    segment.Length = partLength;
                    // Width is measured from the line's character infos using the owner's tab
                    // size; height is the font height.
                    int width = line.GetSegmentWidth(subInfo.StartIndex, subInfo.StartIndex + partLength, Provider.Owner.TabSpaceCount, -1);
                    segment.Size = new Size(width, fontProvider.Height);
                    parts[partCount] = segment;
                    partCount++;
                }
                return parts;
            }
        }

        public static void SetLineMaxWidth(DocumentLine line, int maxWidth, bool isRightToLeft) {
            // Negative widths become zero. Recalculation is skipped when the width is unchanged or
            // there are no character infos, so MaxWidth caches the width the sub-line list was
            // built for.
            if(maxWidth < 0) maxWidth = 0;
            if(line.MaxWidth == maxWidth || line.CharInfos == null)
                return;
            PopulateSubLineListCore(line, maxWidth);
            DocumentTextLayoutHelper.CalculateSubLineListInfo(
                line.SubLineList,
                line.SubLineCount,
                line.CharInfos,
                isRightToLeft);
            line.MaxWidth = maxWidth;
        }

        public static void PopulateSubLineListCore(DocumentLine line, int maxWidth, int forcedWidth = 0) {
            int count;
            // The existing list is passed in for reuse, and the whole line from 0 to Length - 1 is
            // wrapped using maxWidth as both widths.
            line.SubLineList = DocumentTextLayoutHelper.PopulateSubLineListCore(
                line.SubLineList,
                line.CharInfos,
                maxWidth,
                maxWidth,
                0,
                line.Text.Length - 1, forcedWidth, out count);
            line.SubLineCount = count;
        }
        public void CreateLineBlocks(DocumentLine line, int lineIndex) {
            // Blocks are built only when something subscribes to custom text drawing; otherwise
            // line.Blocks is left unchanged.
            if(!Provider.Owner.HasCustomDrawTextSubscribers)
                return;
            CreateLineBlocksCore(line, lineIndex);
        }
        void CreateLineBlocksCore(DocumentLine line, int lineIndex) {
            ITextEditPropertiesProvider provider = Provider.Owner;

            string text = line.GetDisplayText();
            int startIndex = provider.GetLineStartIndex(lineIndex);
            var e = new TextEditCustomHighlightTextEventArgs(lineIndex, text, startIndex, provider.IsMonospaceFont);
            // Handlers add blocks to e.Blocks. The event carries the line index, the display text,
            // the document start offset and whether the font is monospace.
            provider.RaiseCustomHighlightText(e);
            List<Block> itemList = e.Blocks;
            if(itemList.Count == 0) {
                line.Blocks = new Block[] { new Block(0, text.Length) };
            }
            int textLength = text.Length;
            // Count empty pre and post line items
            int count = 0;
            int endOffset = 0;
            for(int i = 0; i < itemList.Count; i++) {
                Block item = itemList[i];
                // Each block is clamped in place to the range 0..textLength. The loop also counts
                // the gaps that filler blocks must cover: one wherever a block does not start
                // where the previous one ended, and one for any tail after the last block.
                if(item.Length < 0)
                    item.Length = 0;
                if(item.StartIndex < 0)
                    item.StartIndex = 0;
                if(item.StartIndex > textLength)
                    item.StartIndex = textLength;
                if(item.StartIndex + item.Length > textLength)
                    item.Length = textLength - item.StartIndex;
                if(endOffset != item.StartIndex)
                    count++;
                endOffset = item.StartIndex + item.Length;
            }
            if(endOffset != textLength)
                count++;
            // Create block list
            Block[] blocks = new Block[itemList.Count + count];
            int index = 0;
            endOffset = 0;
            for(int i = 0; i < itemList.Count; i++) {
                Block item = itemList[i];
                if(endOffset != item.StartIndex) {
                    blocks[index] = new Block(endOffset, item.StartIndex - endOffset);
                    index++;
                }
                blocks[index] = item;
                index++;
                endOffset = item.StartIndex + item.Length;
            }
            if(endOffset != textLength)
                blocks[index] = new Block(endOffset, textLength - endOffset);
            line.Blocks = blocks;
        }

        /// <summary>
        /// Layout width used when word wrap is off.
        /// </summary>
        static readonly int MaxWidth = 1000000;
        /// <summary>
        /// One laid-out row of a block line: its used width, total height, tallest content height,
        /// and the segments CheckLineBlockBounds places in it.
        /// </summary>
        internal class LineSizeInfo {
            public LineSizeInfo(int width, int height, int contentMaxHeight) {
                Width = width;
                Height = height;
                ContentHeight = contentMaxHeight;
                Segments = new List<Segment>();
            }
            public int Width { get; }
            public int Height { get; }
            public int ContentHeight { get; }
            public Size Size { get { return new Size(Width, Height); } }
            public List<Segment> Segments { get; set; }
        }
    }
}
