/*
 * Measures and paints plain text through a swappable text provider, either Uniscribe or DirectX
 * depending on the paint engine of the current cache. SetText splits the text into DocumentLine
 * objects and records each line's starting character offset. Draw calls CalcTextBounds, which
 * picks the provider, applies font and trimming, measures the lines and places the block
 * vertically. It then paints the background and the lines, clipping when the text is taller than
 * the area. The class also serves as the provider's ITextEditPropertiesProvider, answering from
 * fields filled during layout plus fixed values. SetText must run before Draw or CalcTextBounds,
 * which index Lines.
 */
using DevExpress.Utils;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Paint;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.TextEditController.Rendering.DirectX;
using DevExpress.XtraEditors.TextEditController.Rendering.Uniscribe;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.Drawing;
using DevExpress.Drawing;
using DevExpress.XtraEditors.SyntaxEditor;
using DevExpress.Utils.DPI;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.TextEditController.InputHandler;

namespace DevExpress.XtraEditors.TextEditController {
    public abstract class TextBoxTextPainterBase : ITextEditPropertiesProvider, IDisposable {
        /// <summary>
        /// Splitting uses only Environment.NewLine, which is why SetText first converts other break
        /// styles to CRLF when the converter asks for it.
        /// </summary>
        static readonly string[] LineBreaks = new string[] { Environment.NewLine };
        public void Dispose() {
            DisposeHelper.Dispose(ref Provider);
        }
        public void SetText(string text) {
            if(LineBreakConverter.Default.ShouldConvertToCRLF(text)) {
                text = LineBreakConverter.Default.ConvertToCRLF(text);
            }
            // String.Split on an empty string yields one empty element, so Lines always holds at
            // least one line. CalcTextBounds relies on this when it reads the last line.
            var splitLines = text.Split(LineBreaks, StringSplitOptions.None);
            if(Lines == null) {
                Lines = new List<DocumentLine>();
            }
            else {
                Lines.Clear();
            }
            int colCount = splitLines.Length;
            // A single-line editor keeps only the first segment; text after the first break is
            // dropped.
            if(!Multiline && colCount > 1) {
                colCount = 1;
            }
            Offsets = new int[colCount];
            int off = 0;
            // With NewLine as "\r\n", "ab\r\ncd" gives lines "ab" and "cd" with offsets 0 and 4,
            // since 2 characters plus 2 break characters come before the second line.
            for(int i = 0; i < colCount; i++) {
                Offsets[i] = off;
                string line = splitLines[i];
                Lines.Add(new DocumentLine(line));
                off += line.Length + Environment.NewLine.Length;
            }
        }
        public void Draw(GraphicsCache cache, AppearanceObject appearance, Color foreColor, Rectangle bounds) {
            // This must run first: it may replace Provider and it sets the font, trimming and
            // textAreaBounds the drawing calls below read.
            textBounds = CalcTextBounds(cache, appearance, bounds);
            Provider.DrawBackground(cache, Lines, TextBounds.Location, true);
            if(Provider.IsFarTextPosition) bounds.X += bounds.Width;
            // TextBounds height is the text's bottom coordinate from CalcTextBounds. Only when it
            // exceeds the area is drawing clipped, and the previous clip is restored even if
            // drawing throws.
            if(textBounds.Height > textAreaBounds.Height) {
                var state = cache.SaveAndSetClip(textAreaBounds, false);
                try {
                    DrawTextCore(cache, foreColor, bounds);
                }
                finally {
                    cache.RestoreClipRelease(state);
                }
            }
            else DrawTextCore(cache, foreColor, bounds);
        }
        void DrawTextCore(GraphicsCache cache, Color foreColor, Rectangle bounds) {
            Provider.DrawDocument(cache, Lines, foreColor, bounds.Width, TextBounds.Location, true);
        }
        public Rectangle CalcTextBounds(GraphicsCache cache, AppearanceObject appearance, Rectangle bounds) {
            Font font = appearance.Font;
            dxPaint = cache.Paint as DirectXPaint;
            bool isDirectXProvider = dxPaint != null;
            CheckProvider(isDirectXProvider);
            if(!isDirectXProvider) {
                // GDI-style painting needs the font scaled to the device DPI and the bounds
                // converted through the cache; the DirectX path uses both as given.
                font = XPaint.TryScaleFont(font, cache.DeviceDpi);
                bounds = cache.CalcRectangle(bounds);
            }
            Provider.Trimming = GetTrimming(appearance);
            // Stored before measuring so the provider can read TextAreaBounds through the
            // interface during Calculate. It is stored again after CheckDestBounds adjusts it.
            this.textAreaBounds = bounds;
            this.font = font;
            Provider.SetFont(font);
            int width = Provider.Calculate(cache, Lines);
            width = Provider.CheckDocumentTrimming(cache, Lines, bounds, font, width);
            // The last line's Top plus its height is the bottom of the whole text block, measured
            // from the top of the first line.
            DocumentLine line = Lines[Lines.Count - 1];
            int height = line.Size.Height;
            bounds = CheckDestBounds(bounds, line.FontHeight);
            this.textAreaBounds = bounds;
            int textBottom = line.Top + height;
            int textTop = CalcTextLayoutTop(appearance, bounds, textBottom);
            // With a far text position the layout is anchored at the right edge of the area
            // instead of its left.
            int textLeft = Provider.IsFarTextPosition ? bounds.Right : bounds.X;
            return new Rectangle(textLeft, textTop, width, textBottom);
        }
        /// <summary>
        /// Hook for subclasses to adjust the text area using the last line's font height; the base
        /// version returns it unchanged.
        /// </summary>
        protected virtual Rectangle CheckDestBounds(Rectangle bounds, int lineHeight) {
            return bounds;
        }
        StringTrimming GetTrimming(AppearanceObject appearance) {
            switch(appearance.TextOptions.Trimming) {
                case Trimming.EllipsisWord: return StringTrimming.EllipsisWord;
                case Trimming.Character: return StringTrimming.Character;
                case Trimming.Word: return StringTrimming.Word;
                // Default shares EllipsisCharacter, and any value not listed maps to None.
                case Trimming.Default:
                case Trimming.EllipsisCharacter: return StringTrimming.EllipsisCharacter;
                case Trimming.EllipsisPath: return StringTrimming.EllipsisPath;
                default: return StringTrimming.None;
            }
        }
        int CalcTextLayoutTop(AppearanceObject appearance, Rectangle bounds, int textHeight) {
            // Text at least as tall as the area always starts at the top. Otherwise, with Y=10,
            // Height=100 and text height 40, Center gives 10+30=40 and Bottom gives 110-40=70.
            if(textHeight >= bounds.Height) return bounds.Y;
            switch(appearance.TextOptions.VAlignment) {
                case VertAlignment.Center:
                    return bounds.Y + (bounds.Height - textHeight) / 2;
                case VertAlignment.Bottom:
                    return bounds.Bottom - textHeight;
                default:
                    return bounds.Y;
            }
        }
        internal void ReleaseFontProvider() {
            // Frees the provider's resources but keeps the provider; does nothing if none exists
            // yet.
            Provider?.DisposeResources();
        }
        /// <summary>
        /// Since a DirectXTextProvider is stored in the UniscribeTextProvider field, the type test
        /// decides which engine is active. A provider of the wrong kind is disposed before its
        /// replacement is created, so only one is held at a time.
        /// </summary>
        void CheckProvider(bool isDirectXProvider) {
            if(isDirectXProvider) {
                if(!(Provider is DirectXTextProvider)) {
                    if(Provider != null) Provider.Dispose();
                    Provider = new DirectXTextProvider(this);
                }
                return;
            }
            if(Provider is DirectXTextProvider || Provider == null) {
                if(Provider != null) Provider.Dispose();
                Provider = new UniscribeTextProvider(this);
            }
        }
        /// <summary>
        /// Fixed answers for this painter: no tab expansion, no monospace handling, no scrolling,
        /// no password character and no custom line height.
        /// </summary>
        int ITextEditPropertiesProvider.TabSpaceCount { get { return -1; } }
        bool ITextEditPropertiesProvider.IsMonospaceFont { get { return false; } }
        public void ResetDirty() { }
        Rectangle ITextEditPropertiesProvider.TextAreaBounds { get { return textAreaBounds; } }
        public Rectangle TextBounds { get { return textBounds; } }
        Font ITextEditPropertiesProvider.Font { get { return font; } }
        DirectXPaint ITextEditPropertiesProvider.DirectXPaint { get { return dxPaint; } }
        Point ITextEditPropertiesProvider.ScrollPosition { get { return Point.Empty; } }
        bool ITextEditPropertiesProvider.TryGetPasswordChar(out char passwordChar) { passwordChar = '\0'; return false; }
        int ITextEditPropertiesProvider.GetDocumentMaxWidth(GraphicsCache cache, int lineMaxWidth) { return lineMaxWidth; }
        int ITextEditPropertiesProvider.CalculateLineHeight(GraphicsCache cache) { return -1; }
        /// <summary>
        /// Out-of-range indexes return 0 instead of throwing.
        /// </summary>
        int ITextEditPropertiesProvider.GetLineStartIndex(int lineIndex) {
            if(lineIndex < 0 || lineIndex >= Offsets.Length)
                return 0;
            return Offsets[lineIndex];
        }
        public abstract bool Multiline { get; }
        public abstract bool WordWrap { get; }
        public abstract bool IsRightToLeft { get; }
        public abstract HorzAlignment HAlignment { get; }
        public abstract bool HasCustomDrawTextSubscribers { get; }
        public abstract void RaiseCustomHighlightText(TextEditCustomHighlightTextEventArgs args);
        public abstract void RaiseCustomTextLineHeight(TextEditCustomTextLineHeightEventArgs args);
        public abstract ScaleHelper ScaleDPI { get; }
        public abstract UserLookAndFeel LookAndFeel { get; }
        Rectangle textAreaBounds;
        Rectangle textBounds;
        Font font;
        DirectXPaint dxPaint;
        /// <summary>
        /// Lines and Offsets are filled together by SetText and have the same length, one offset
        /// per line.
        /// </summary>
        List<DocumentLine> Lines;
        int[] Offsets;
        UniscribeTextProvider Provider;
    }
}
