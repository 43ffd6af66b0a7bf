/*
 * Supplies layout rules for the popup menu's list box. Text is near-aligned, vertically centered,
 * wrapped and trimmed with an ellipsis. HTML text drawing is off, and the skin background element
 * is used but not drawn. It also exposes per-item sizes and a best width, which the popup menu
 * uses to size its form.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Popup {
    public class EditorPopupListBoxViewInfo : BaseListBoxViewInfo {
        TextOptions popupListBoxTextOptions;
        public EditorPopupListBoxViewInfo(EditorPopupMenuListBox owner) : base(owner) {
            popupListBoxTextOptions = new TextOptions(HorzAlignment.Near, VertAlignment.Center, WordWrap.Wrap, Trimming.EllipsisCharacter);
        }
        public override TextOptions DefaultTextOptions { get { return popupListBoxTextOptions; } }
        protected override bool UseSkinBackgroundElement { get { return true; } }
        protected override bool DrawSkinBackgroundElement { get { return false; } }
        protected internal override bool GetHtmlDrawText() {
            return false;
        }
        /// <summary>
        /// Passes a client rectangle of BestColumnWidth by the given height through the border
        /// painter, so the returned width includes the border.
        /// </summary>
        protected internal int CalcBestWidth(int height) {
            return BorderPainter.CalcBoundsByClientRectangle(new DevExpress.Utils.Drawing.BorderObjectInfoArgs(null, new Rectangle(0, 0, BestColumnWidth, height), null)).Width;
        }
        /// <summary>
        /// The skin painter is chosen only when skinned highlighting is enabled; otherwise the
        /// plain combo box item painter is used.
        /// </summary>
        protected override BaseListBoxItemPainter CreateItemPainter() {
            if(IsSkinnedHighlightingEnabled) {
                return ComboBoxSkinItemPainter.Instance;
            }
            return ComboBoxItemPainter.Instance;
        }
        public Size GetItemSize(int index) {
            return CalcItemSize(index, false);
        }
    }
}
