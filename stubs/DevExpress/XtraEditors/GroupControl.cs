// Stand-in for the DevExpress library: DevExpress.XtraEditors.GroupControl (a panel with a caption, as the library's GroupControl is a PanelControl).
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class GroupControl : PanelControl, ISupportInitialize
    {
        /// <summary>
        /// Ignored in this stub: header buttons always stand at the top right, while the library
        /// places them before or after the caption by this setting.
        /// </summary>
        public DevExpress.Utils.GroupElementLocation CustomHeaderButtonsLocation { get; set; }
        private bool _showCaption = true;
        private string _caption = "";
        public DevExpress.Utils.ImageOptions CaptionImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        /// <summary>
        /// Only stored; the caption is drawn with the control's Font and ForeColor and without
        /// CaptionImageOptions' image.
        /// </summary>
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();
        public bool ShowCaption { get => _showCaption; set { _showCaption = value; base.Text = value ? _caption : ""; } }
        public override string Text { get => _caption; set { _caption = value ?? ""; base.Text = _showCaption ? _caption : ""; Invalidate(); } }
        /// <summary>The caption stands at the top; the controls lie below it.</summary>
        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); if (_showCaption) TextRenderer.DrawText(e.Graphics, _caption, Font, new System.Drawing.Point(4, 2), ForeColor); }
        public override System.Drawing.Rectangle DisplayRectangle { get { var r = base.DisplayRectangle; int h = _showCaption ? Font.Height + 4 : 0; return new System.Drawing.Rectangle(r.X, r.Y + h, r.Width, System.Math.Max(0, r.Height - h)); } }
        public System.Collections.Generic.List<DevExpress.XtraEditors.ButtonPanel.IBaseButton> CustomHeaderButtons { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.ButtonPanel.IBaseButton>();
        public event System.EventHandler<DevExpress.XtraBars.Docking2010.BaseButtonEventArgs> CustomButtonClick;
        readonly System.Collections.Generic.List<Button> headerButtons = new System.Collections.Generic.List<Button>();
        /// <summary>The header buttons stand at the top right of the box; a click raises CustomButtonClick.</summary>
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            // The buttons are rebuilt only when their count changes, so later changes to a caption
            // are not shown, unlike the library.
            if (headerButtons.Count != CustomHeaderButtons.Count)
            {
                foreach (var b in headerButtons) { Controls.Remove(b); b.Dispose(); }
                headerButtons.Clear();
                foreach (var hb in CustomHeaderButtons)
                {
                    var b = new Button { AutoSize = true, Text = hb.Properties?.Caption, Tag = hb, Font = new System.Drawing.Font(Font.FontFamily, 7f) };
                    b.Click += (s, e) => CustomButtonClick?.Invoke(this, new DevExpress.XtraBars.Docking2010.BaseButtonEventArgs((DevExpress.XtraEditors.ButtonPanel.IBaseButton)((Control)s).Tag));
                    headerButtons.Add(b); Controls.Add(b);
                }
            }
            int x = Width - 4;
            foreach (var b in headerButtons) { b.Enabled = ((DevExpress.XtraEditors.ButtonPanel.IBaseButton)b.Tag).Properties?.Enabled ?? true; x -= b.Width; b.Location = new System.Drawing.Point(x, 0); b.BringToFront(); }
        }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>HTML tags in the caption are drawing, which the stand-in leaves out; the setting is kept.</summary>
        public bool AllowHtmlText { get; set; }
    }
}
