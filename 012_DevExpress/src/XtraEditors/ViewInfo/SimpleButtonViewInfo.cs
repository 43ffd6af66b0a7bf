/*
 * Fills a simple button's paint arguments from its owner control: hotkey prefix, indent, image
 * options, HTML drawing, glyph skinning and focus-rectangle flags. DefaultBoolean options are
 * resolved here. For the focus rectangle, Default defers to ShouldDrawFocusRectCore. Under the
 * WindowsXP style the default appearance gets a transparent back colour. Animation is allowed only
 * while the appearance resolves to an empty back colour and the base also allows it.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.Drawing;
using System.Drawing;

namespace DevExpress.XtraEditors.ViewInfo {
    public class SimpleButtonViewInfo : BaseButtonViewInfo {
        public SimpleButtonViewInfo(SimpleButton owner) : base(owner) { }
        protected SimpleButton OwnerControl { get { return base.OwnerControl as SimpleButton; } }

        protected override void UpdateButton(EditorButtonObjectInfoArgs buttonInfo) {
            SimpleButton ownerControl = base.OwnerControl as SimpleButton;
            base.UpdateButton(buttonInfo);
            // Keyboard cues are read only once the button's handle exists and the parent and
            // top-level control each either have a handle or are null. Otherwise ShowHotKeyPrefix
            // keeps the value the base set.
            if(ownerControl.IsHandleCreated && ownerControl.Parent?.IsHandleCreated != false && ownerControl.TopLevelControl?.IsHandleCreated != false)
                buttonInfo.ShowHotKeyPrefix = ownerControl.ShowKeyboardCuesCore;
            // Buttons with NoBorder get no indent. All others get ScaleInteger(2) across and
            // ScaleInteger(1) down.
            buttonInfo.Indent = ownerControl.ButtonStyle == Controls.BorderStyles.NoBorder ? Size.Empty : new Size(ScaleInteger(2), ScaleInteger(1));
            buttonInfo.Button.AssignDisplayImageOptions(ownerControl.ImageOptions, ownerControl.Image);
            buttonInfo.AllowHtmlDraw = AllowHtmlDraw;
            buttonInfo.AllowGlyphSkinning = AllowGlyphSkinning;
            buttonInfo.ShowFocusRectangle = ShowFocusRectangle;
            // The focus rectangle is drawn only when ShowFocusRectangle resolves to true and the
            // button is focused.
            buttonInfo.DrawFocusRectangle = AllowShowFocusRectangle();
        }

        protected override AppearanceDefault CreateDefaultAppearance() {
            AppearanceDefault defaultAppearance = base.CreateDefaultAppearance();
            if (OwnerControl.LookAndFeel.ActiveLookAndFeel.ActiveStyle == LookAndFeel.ActiveLookAndFeelStyle.WindowsXP) {
                defaultAppearance.BackColor = Color.Transparent;
            }
            return defaultAppearance;
        }
        protected virtual bool AllowHtmlDraw { get { return OwnerControl.AllowHtmlDraw == DefaultBoolean.True; } }
        protected virtual bool ShowFocusRectangle {
            get {
                switch(OwnerControl.ShowFocusRectangle) {
                    case DefaultBoolean.Default: return ShouldDrawFocusRectCore();
                    case DefaultBoolean.False: return false;
                    case DefaultBoolean.True: return true;
                }
                return true;
            }
        }
        protected virtual bool AllowGlyphSkinning { get { return OwnerControl.AllowGlyphSkinning == DefaultBoolean.True; } }
        protected internal virtual bool AllowShowFocusRectangle() { return ShowFocusRectangle && Focused; }
        public override bool AllowAnimation { get { return OwnerControl.Appearance.GetBackColor(OwnerControl.LookAndFeel) == Color.Empty && base.AllowAnimation; } }
    }
}
