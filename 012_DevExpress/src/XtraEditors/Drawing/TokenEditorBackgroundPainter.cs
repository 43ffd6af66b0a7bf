/*
 * Takes the token editor's background skin element from the token view info rather than from the
 * given skin provider.
 */
using DevExpress.Skins;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Paint;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors.Drawing {
    public class TokenEditorBackgroundPainter : EditorBackgroundPainter {
        /// <summary>
        /// This is null if the base view info is not a TokenEditViewInfo; the constructor accepts
        /// only that type.
        /// </summary>
        TokenEditViewInfo ViewInfo { get { return base.ViewInfo as TokenEditViewInfo; } }
        public TokenEditorBackgroundPainter(TokenEditViewInfo vi) : base(vi) { }
        protected override SkinElement GetSkinTextEdit(ISkinProvider provider) {
            return ViewInfo.GetBackgroundSkinElement(ViewInfo.LookAndFeel, true);
        }
    }
}
