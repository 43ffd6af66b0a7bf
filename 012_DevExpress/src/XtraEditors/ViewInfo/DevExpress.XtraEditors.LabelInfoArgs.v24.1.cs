/*
 * Holds the values a label painter needs, copied from a LabelControlViewInfo and its owner
 * control. The constructor stores the view info and enables image drawing, and Assign then fills
 * in the border, line, text, appearance, image and state values. GetAllowGlyphSkinning combines
 * two of these values for drawing.
 */
namespace DevExpress.XtraEditors.ViewInfo {
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Text;
    using System.Resources;
    using System.Windows.Forms;
    using DevExpress.LookAndFeel;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Controls;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.Utils.Text;

    public class LabelInfoArgs : ObjectInfoArgs {
        /// <summary>
        /// The view info given to the constructor. Assign reads every value from it and from its
        /// OwnerControl.
        /// </summary>
        private LabelControlViewInfo viewInfo;
        private StringInfo stringInfoCore;
        private bool allowHtmlStringCore;
        private BorderStyles borderStyle;
        private Color lineColor;
        private bool enabled;
        private LabelControlObjectPainter labelPainter;
        private Point[] line1;
        private Point[] line2;
        private LineLocation lineLocation;
        private LabelControlAppearanceObject appearance;
        private TextOptions defaultTextOptions;
        private Rectangle textRect;
        private HotkeyPrefix hotkeyPrefixState;
        private string displayText;
        private AppearanceObject paintAppearance;
        private Rectangle imageBounds;
        private bool lineVisible;
        private LabelLineOrientation lineOrientation;
        private DashStyle lineStyle;
        /// <summary>
        /// Line shadows are on by default until Assign copies the view info's setting.
        /// </summary>
        private bool showLineShadow = true;
        public LabelControlViewInfo ViewInfo { get { return viewInfo; } }

        /// <summary>
        /// The state starts as Normal and is replaced by the view info's state in Assign.
        /// </summary>
        public LabelInfoArgs(LabelControlViewInfo vInfo, GraphicsCache cache, Rectangle rect) : base(cache, rect, ObjectState.Normal) { 
            this.viewInfo = vInfo;
            this.DrawImageEnabled = true;
        }
        public virtual void Assign(LabelControlViewInfo vInfo) {
            this.BorderStyle = this.ViewInfo.OwnerControl.BorderStyle;
            this.LineColor = this.ViewInfo.OwnerControl.LineColor;
            this.Enabled = this.ViewInfo.OwnerControl.Enabled;
            this.LabelPainter = this.ViewInfo.LabelPainter;
            this.Line1 = this.ViewInfo.Line1;
            this.Line2 = this.ViewInfo.Line2;
            this.LineLocation = this.ViewInfo.OwnerControl.LineLocation;
            // Set to null when the paint appearance is not a LabelControlAppearanceObject.
            // PaintAppearance below keeps the same object without the cast.
            this.Appearance = ViewInfo.PaintAppearance as LabelControlAppearanceObject;
            this.DefaultTextOptions = ViewInfo.DefaultTextOptions;
            this.TextRect = ViewInfo.TextRect;
            this.HotkeyPrefixState = ViewInfo.GetHotkeyPrefixState();
            this.DisplayText = ViewInfo.DisplayText;
            this.PaintAppearance = ViewInfo.PaintAppearance;
            this.ImageBounds = ViewInfo.ImageBounds;
            this.LineVisible = ViewInfo.OwnerControl.LineVisible;
            this.LineOrientation = ViewInfo.OwnerControl.LineOrientation;
            this.State = ViewInfo.State;
            this.LineStyle = ViewInfo.LineStyle;
            this.ShowLineShadow = ViewInfo.ShowLineShadow;
            this.AllowGlyphSkinning = ViewInfo.AllowGlyphSkinning;
            // AllowHtmlString and DrawImageEnabled are not copied, so they keep whatever values
            // they already had.
            this.StringInfo = ViewInfo.StringInfo;
        }
        public bool DrawImageEnabled { get; set; }
        public StringInfo StringInfo { get { return stringInfoCore; } set { stringInfoCore = value; } }
        public bool AllowHtmlString { get { return allowHtmlStringCore; } set { allowHtmlStringCore = value; } }
        public bool AllowGlyphSkinning { get; set; }
        public BorderStyles BorderStyle { get { return borderStyle; } set { borderStyle = value; } }
        public Color LineColor { get { return lineColor; } set { lineColor = value; } }
        public bool Enabled { get { return enabled; } set { enabled = value; } }
        public LabelControlObjectPainter LabelPainter { get { return labelPainter; } set { labelPainter = value; } }
        public Point[] Line1 { get { return line1; } set { line1 = value; } }
        public Point[] Line2 { get { return line2; } set { line2 = value; } }
        public LineLocation LineLocation { get { return lineLocation; } set { lineLocation = value; } }
        public LabelControlAppearanceObject Appearance { get { return appearance; } set { appearance = value; } }
        public TextOptions DefaultTextOptions { get { return defaultTextOptions; } set { defaultTextOptions = value; } }
        public Rectangle TextRect { get { return textRect; } set { textRect = value; } }
        public HotkeyPrefix HotkeyPrefixState { get { return hotkeyPrefixState; } set { hotkeyPrefixState = value; } }
        public string DisplayText { get { return displayText; } set { displayText = value; } }
        public AppearanceObject PaintAppearance { get { return paintAppearance; } set { paintAppearance = value; } }
        public Rectangle ImageBounds { get { return imageBounds; } set { imageBounds = value; } }
        public bool LineVisible { get { return lineVisible; } set { lineVisible = value; } }
        public LabelLineOrientation LineOrientation { get { return lineOrientation; } set { lineOrientation = value; } }
        public DashStyle LineStyle { get { return lineStyle; } set { lineStyle = value; } }
        public bool ShowLineShadow { get { return showLineShadow; } set { showLineShadow = value; } }
        /// <summary>
        /// Glyph skinning is applied only when the label is enabled as well as allowing it.
        /// </summary>
        public bool GetAllowGlyphSkinning() {
            return Enabled && AllowGlyphSkinning;
        }
    }
}
