/*
 * Blurs a 32-bit bitmap in place: three box blurs per color channel approximate a Gaussian blur,
 * and the three channels run in parallel. The same file defines the button-panel pieces of a
 * palette selector. The panel creates a view info, which creates a PaletteItemInfo for each button
 * and lays the buttons out on a row or column grid. A skin painter supplies SvgColorSkinPainter,
 * which draws no background and adds no padding around the client area.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Linq;
using DevExpress.Accessibility;
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.XtraEditors.Design;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.Customization {
    internal class ShortArray {
        /// <summary>
        /// Holds one byte per pixel for a single channel.
        /// </summary>
        byte[] source;
        public ShortArray(int lenght) {
            source = new byte[lenght];
        }
        public byte this[int index] {
            get { return source[index]; }
            set { source[index] = value; }
        }
        public int Length {
            get { return source.Length; }
        }
    }
    [System.Security.SecuritySafeCritical]
    internal class GaussBlur {
        /// <summary>
        /// Caps the pixel-copy loop at 16 concurrent workers.
        /// </summary>
        static System.Threading.Tasks.ParallelOptions Options = new System.Threading.Tasks.ParallelOptions() { MaxDegreeOfParallelism = 16 };
        public static void Process(System.Drawing.Bitmap image, int radial) {
            Rectangle rect = new Rectangle(0, 0, image.Width, image.Height);
            // Locked as 32bppArgb, so each pixel is 4 bytes in B, G, R, A order and rows have no
            // padding; this is why pixel i is at offset i*4.
            System.Drawing.Imaging.BitmapData data = image.LockBits(rect, System.Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb);
            int width = image.Width;
            int height = image.Height;
            ShortArray red = new ShortArray(width * height), green = new ShortArray(width * height), blue = new ShortArray(width * height);
            ShortArray resultRed = new ShortArray(width * height), resultGreen = new ShortArray(width * height), resultBlue = new ShortArray(width * height);
            // Each iteration writes only its own index, so the parallel copy needs no locking.
            System.Threading.Tasks.Parallel.For(0, width * height, Options, (i) => {
                red[i] = System.Runtime.InteropServices.Marshal.ReadByte(data.Scan0, i * 4 + 2);
                green[i] = System.Runtime.InteropServices.Marshal.ReadByte(data.Scan0, i * 4 + 1);
                blue[i] = System.Runtime.InteropServices.Marshal.ReadByte(data.Scan0, i * 4);
                return;
            });
            // Each channel uses its own pair of arrays, so the three blurs share no writable
            // state.
            System.Threading.Tasks.Parallel.Invoke(
                () => {
                    ProcessCore(red, resultRed, radial, width, height);
                    return;
                },
                () => {
                    ProcessCore(blue, resultBlue, radial, width, height);
                    return;
                },
                () => {
                    ProcessCore(green, resultGreen, radial, width, height);
                    return;
                }
            );
            // Writes back B, G and R only; the alpha byte at i*4+3 is never touched.
            for (int i = 0; i < width * height; i++) {
                System.Runtime.InteropServices.Marshal.WriteByte(data.Scan0, i * 4, resultBlue[i]);
                System.Runtime.InteropServices.Marshal.WriteByte(data.Scan0, i * 4 + 1, resultGreen[i]);
                System.Runtime.InteropServices.Marshal.WriteByte(data.Scan0, i * 4 + 2, resultRed[i]);
            }
            image.UnlockBits(data);

        }
        static void ProcessCore(ShortArray source, ShortArray dest, int r, int width, int height) {
            // Three passes ping-pong between the arrays. They end in dest, and source is used as
            // scratch.
            int[] chanels = GetChanels(r, 3);
            boxBlur(source, dest, width, height, (chanels[0] - 1) / 2);
            boxBlur(dest, source, width, height, (chanels[1] - 1) / 2);
            boxBlur(source, dest, width, height, (chanels[2] - 1) / 2);
        }
        static int[] GetChanels(int sigma, int n) {
            // Finds the widest odd box width for n passes whose combined spread approximates
            // sigma. Note that 12*sigma*sigma/n is integer division.
            int wideal = (int)Math.Floor(Math.Sqrt((12 * sigma * sigma / n) + 1));
            if (wideal % 2 == 0)
                wideal--;
            int wingh = wideal + 2;
            // mIdeal is how many passes use the smaller width. With sigma=2 and n=3: wideal=3
            // (sqrt 17 floors to 4, then made odd), wingh=5, and mIdeal=Math.Round(-24/-16=1.5)=2.
            // The widths are {3,3,5}, which ProcessCore turns into radii {1,1,2}.
            double mIdeal = Math.Round((double)(12 * sigma * sigma - n * wideal * wideal - 4 * n * wideal - 3 * n) / (double)(-4 * wideal - 4));
            List<int> res = new List<int>();
            for (int i = 0; i < n; i++) {
                res.Add(i < mIdeal ? wideal : wingh);
            }
            return res.ToArray();
        }
        static void boxBlur(ShortArray source, ShortArray dest, int w, int h, int r) {
            // Copies source into dest. The horizontal pass then reads dest and writes source, and
            // the vertical pass writes the result back into dest.
            for (int i = 0; i < source.Length; i++) {
                dest[i] = source[i];
            }
            boxBlurH(dest, source, w, h, r);
            boxBlurV(source, dest, w, h, r);
        }
        static void boxBlurH(ShortArray source, ShortArray dest, int w, int h, int r) {
            // A running sum over a window of 2r+1 pixels; pixels past either end of the row count
            // as copies of the first or last pixel. The indices stay inside the row only when 2r+1
            // is at most w.
            double iarr = 1.0 / (r + r + 1);
            for (int i = 0; i < h; i++) {
                int ti = i * w,
                li = ti,
                ri = ti + r;
                int fv = source[ti],
                lv = source[ti + w - 1];
                // Seeds the window as if centred just before the row: r+1 copies of the first
                // pixel plus the first r pixels.
                double val = (r + 1) * fv;
                for (int j = 0; j < r; j++) {
                    val += source[ti + j];
                }
                // Left edge: each step adds the next pixel and removes a copy of the first pixel.
                // For row [10,20,30,40] with r=1, the seed is 30, and the outputs are 40/3→13,
                // then 60/3→20.
                for (int j = 0; j <= r; j++) {
                    val += source[ri++] - fv;
                    int res = (int)Math.Round(val * iarr);
                    res = res > 255 ? 255 : res;
                    dest[ti++] = (byte)res;
                }
                for (int j = r + 1; j < w - r; j++) {
                    // Middle: slide the window by adding the entering pixel and removing the
                    // leaving one; in the example, 60+40-10=90 gives 30.
                    val += source[ri++] - source[li++];
                    int res = (int)Math.Round(val * iarr);
                    res = res > 255 ? 255 : res;
                    dest[ti++] = (byte)res;
                }
                for (int j = w - r; j < w; j++) {
                    // Right edge: the last pixel stands in for the entering one, so 90+40-20=110
                    // gives 37.
                    val += lv - source[li++];
                    int res = (int)Math.Round(val * iarr);
                    res = res > 255 ? 255 : res;
                    dest[ti++] = (byte)res;
                }
            }
        }
        static void boxBlurV(ShortArray source, ShortArray dest, int w, int h, int r) {
            // Same algorithm as boxBlurH, run down each column by stepping indices by w; it needs
            // 2r+1 to be at most h.
            double iarr = 1.0 / (r + r + 1);
            for (int i = 0; i < w; i++) {
                int ti = i,
                li = ti,
                ri = ti + r * w;
                int fv = source[ti],
                lv = source[ti + w * (h - 1)];
                double val = (r + 1) * fv;
                for (int j = 0; j < r; j++) val += source[ti + j * w];
                for (int j = 0; j <= r; j++) {
                    val += source[ri] - fv;
                    int res = (int)Math.Round(val * iarr);
                    res = res > 255 ? 255 : res;
                    dest[ti] = (byte)res;
                    ri += w;
                    ti += w;
                }
                for (int j = r + 1; j < h - r; j++) {
                    val += source[ri] - source[li];
                    int res = (int)Math.Round(val * iarr);
                    res = res > 255 ? 255 : res;
                    dest[ti] = (byte)res;
                    li += w;
                    ri += w;
                    ti += w;
                }
                for (int j = h - r; j < h; j++) {
                    val += lv - source[li];
                    int res = (int)Math.Round(val * iarr);
                    res = res > 255 ? 255 : res;
                    dest[ti] = (byte)res;
                    li += w;
                    ti += w;
                }
            }
        }
    }

    internal class PaletteItem : BaseButton {
    }
    internal class PagerItem : BaseButton { }
    internal class PaletteSelectorButtonsPanel : BaseButtonsPanelWithState {
        public PaletteSelectorButtonsPanel(IButtonsPanelOwner owner) : base(owner) { }
        protected override IButtonsPanelViewInfo CreateViewInfo() {
            return new PaletteSelectorViewInfo(this);
        }
    }
    internal class PaletteSelectorSkinPainter : BaseButtonsPanelSkinPainter {
        public PaletteSelectorSkinPainter(ISkinProvider provider) : base(provider) { }
        public override BaseButtonPainter GetButtonPainter() {
            return new SvgColorSkinPainter(Provider);
        }
    }
    internal class PaletteItemInfo : BaseButtonInfo {
        protected internal List<AppearanceObject> AppearanceList { get => base.AppearanceList; internal set => base.AppearanceList = value; }
        protected internal System.Windows.Forms.Control ParentControl { get => base.ParentControl; }
        public PaletteItemInfo(IBaseButton button) : base(button, false) {
        }
        protected internal AppearanceObject StateAppearances => GetStateAppearance();
        protected override Image GetImage(BaseButtonPainter painter, IBaseButton Button) {
            // Expects Glyphs to be a non-empty List<Bitmap> and always draws its first bitmap.
            return (Button.Properties.Glyphs as List<Bitmap>)[0];
        }
        protected override Size GetContentSize(Size textSize, Size imageSize, int interval, Size minSize) {
            bool sideImageLocation = IsSideImageLocation(Button.Properties.ImageLocation);
            // A side image adds widths and takes the larger height; otherwise heights add and the
            // larger width is taken. With text 40x12, image 16x16 and interval 4, a side layout is
            // 60x16 before applying minSize.Height.
            int width = sideImageLocation ? textSize.Width + imageSize.Width + interval : Math.Max(textSize.Width, imageSize.Width);
            int height = sideImageLocation ? Math.Max(textSize.Height, imageSize.Height) : textSize.Height + imageSize.Height + interval;
            if (sideImageLocation)
                return new Size(width, Math.Max(height, minSize.Height));
            return new Size(Math.Max(width, minSize.Width), height);
        }
        public override void Calc(GraphicsCache cache, BaseButtonPainter painter, Point offset, Rectangle maxRect, bool isHorizontal) {
            Calc(cache, painter, offset, maxRect, isHorizontal, true);
        }
    }
    internal class PaletteSelectorViewInfo : BaseButtonsPanelViewInfo {
        public PaletteSelectorViewInfo(IButtonsPanel panel) : base(panel) { }
        protected override BaseButtonInfo CreateButtonInfo(IBaseButton button) {
            return new PaletteItemInfo(button);
        }
        protected override Point GetPointOffset(bool horz, Point offset, Rectangle innerContent) {
            // In horizontal mode, X is moved by the gap between the inner content and the panel
            // content.
            if (horz)
                return new Point(offset.X - Content.X + innerContent.X, offset.Y);
            return offset;
        }
        protected override Point CalcButtonInfos(GraphicsCache cache, BaseButtonPainter buttonPainter, int interval, bool horz, IEnumerable<BaseButtonInfo> buttons, Point offset) {
            // Each grid cell is one MinSize: rows are MinSize.Height tall and columns are
            // MinSize.Width wide, with interval added between them.
            int rowsize = MinSize.Height;
            int columnssize = MinSize.Width;
            Point actualOffset = offset;
            int row = 0;
            int column = 0;
            foreach (BaseButtonInfo info in buttons) {
                // When the row changes, X returns to the start and Y jumps to
                // Row*(rowsize+interval). For example, Row 2 with height 20 and interval 4 gives
                // Y=48.
                if (row != info.Row) {
                    offset.X = actualOffset.X;
                    offset.Y = actualOffset.Y + info.Row * rowsize + interval * info.Row;
                }
                if (column != info.Column) {
                    offset.Y = actualOffset.Y;
                    offset.X = actualOffset.X + info.Column * columnssize + interval * info.Column;
                }
                // Only row is tracked in horizontal mode and only column in vertical mode, so the
                // other check always compares against zero.
                if (horz) {
                    info.Calc(cache, buttonPainter, offset, new Rectangle(Content.Location, new Size(Content.Width, rowsize)), horz);
                    offset.X += (info.Bounds.Width + interval);
                    row = info.Row;
                } else {
                    info.Calc(cache, buttonPainter, offset, new Rectangle(Content.Location, new Size(columnssize, Content.Height)), horz);
                    offset.Y += (info.Bounds.Height + interval);
                    column = info.Column;
                }
            }
            return offset;
        }
        protected override void SortButtonListCore(List<IBaseButton> positiveList) {
            // Orders the buttons with PositiveCompare before layout.
            positiveList.Sort(PositiveCompare);
        }
    }
    internal class SvgColorSkinPainter : BaseButtonSkinPainter {
        public SvgColorSkinPainter(ISkinProvider provider) : base(provider) { }
        /// <summary>
        /// Fixed 16-pixel gap between image and text.
        /// </summary>
        public override int ImageToTextInterval { get { return 16; } }

        public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
            // The client rectangle is the whole bounds, with no skin margins added.
            return client;
        }
        public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
            return e.Bounds;
        }
        /// <summary>
        /// Left empty, so no button background is drawn.
        /// </summary>
        protected override void DrawBackground(GraphicsCache cache, BaseButtonInfo info) {
        }
    }
}
