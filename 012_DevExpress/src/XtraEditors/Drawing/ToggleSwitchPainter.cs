/*
 * Paints a toggle switch editor by running the base editor content painting and then drawing the
 * switch through the view info's check painter. DrawCheck lends the current graphics cache and
 * glass flag to the shared CheckInfo, draws, and then in a finally block clears the cache and puts
 * back the caption rectangle saved before drawing, so neither change outlives the paint call, even
 * when drawing throws.
 */
namespace DevExpress.XtraEditors.Drawing {
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Drawing.Helpers;
    using DevExpress.Utils.Paint;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Drawing.States;
    using DevExpress.XtraEditors.Styles.Helpers;
    using DevExpress.XtraEditors.ViewInfo;
    using System.Drawing;
    public class ToggleSwitchPainter : BaseEditPainter {
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            base.DrawContent(info);
            DrawCheck(info);
        }

        public override void Draw(ControlGraphicsInfoArgs info) {
            base.Draw(info);
        }

        /// <summary>
        /// Uses the editor's full Bounds as the area of parent background to paint.
        /// </summary>
        protected override void DrawParentBackground(BaseEditViewInfo vi, GraphicsCache cache) {
            DrawParentBackground(vi, cache, vi.Bounds);
        }

        protected virtual void DrawCheck(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as BaseCheckEditViewInfo;
            vi.CheckInfo.Cache = info.Cache;
            vi.CheckInfo.IsDrawOnGlass = info.IsDrawOnGlass;
            Rectangle capRect = vi.CheckInfo.CaptionRect;
            try {
                vi.CheckPainter.DrawObject(vi.CheckInfo);
            }
            finally {
                vi.CheckInfo.Cache = null;
                vi.CheckInfo.CaptionRect = capRect;
            }
        }
    }
}
