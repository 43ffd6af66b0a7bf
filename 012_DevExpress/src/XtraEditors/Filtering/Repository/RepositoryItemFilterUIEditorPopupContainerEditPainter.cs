/*
 * Defines the view-info and painter types for the filter UI editor's popup container edit; each
 * only forwards to its base constructor.
 */
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.ButtonPanel;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Controls;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Filtering.Repository {
    public class RepositoryItemFilterUIEditorPopupContainerEditViewInfo : PopupContainerEditViewInfo {
        public RepositoryItemFilterUIEditorPopupContainerEditViewInfo(RepositoryItemFilterUIEditorPopupContainerEdit item) : base(item) {
        }
    }
    public class RepositoryItemFilterUIEditorPopupContainerEditPainter : ButtonEditPainter {
        public RepositoryItemFilterUIEditorPopupContainerEditPainter() : base() { }
    }
}
