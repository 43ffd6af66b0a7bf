/*
 * Presents a collection editor's item list as a borderless multi-column list box by turning the
 * ICollectionEditorItemList calls into changes on its Properties. Column descriptors become list
 * box columns, and a column can be resized to its best content width plus padding. An update
 * refreshes the rows from the data source and then redoes the layout, and rows are painted without
 * horizontal grid lines. Row height and padding follow the current DPI scale factor.
 */
namespace DevExpress.Utils.Design {
    using System.ComponentModel;
    using System.Windows.Forms;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Popup;
    using DevExpress.XtraEditors.Designer.Utils;
    using DevExpress.Skins;

    [ToolboxItem(false)]
    class CollectionEditorItemList : MultiColumnListBox, ICollectionEditorItemList {
        /// <summary>
        /// Padding in unscaled pixels for each side of a column; ColumnContentPadding scales it and
        /// AdjustColumnWidth adds it twice.
        /// </summary>
        int defaultColumnContentPadding = 2;

        public CollectionEditorItemList() {
            this.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder;
            this.Properties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.NoBorder;
            // Set in the constructor so the row height already follows the DPI scale before any
            // rows are shown; overriding DropDownMinItemHeight changes the base value.
            this.Properties.DropDownItemHeight = CalcDropDownItemHeight();
        }
        protected virtual int CalcDropDownItemHeight() {
            // Scales the 21-pixel minimum by the DPI factor, so at a factor of 1.5 rows become
            // about 31 or 32 pixels tall.
            return DevExpress.Utils.ScaleUtils.ScaleVertical(DropDownMinItemHeight, DevExpress.Skins.DpiProvider.Default.DpiScaleFactor);
        }
        protected virtual int DropDownMinItemHeight { get { return 21; } }
        protected virtual int ColumnContentPadding { get { return DevExpress.Utils.ScaleUtils.ScaleHorizontal(defaultColumnContentPadding, DevExpress.Skins.DpiProvider.Default.DpiScaleFactor); } }

        void ICollectionEditorItemList.BeginUpdate() {
            Properties.BeginUpdate();
        }

        void ICollectionEditorItemList.EndUpdate() {
            Properties.EndUpdate();
        }

        void ICollectionEditorItemList.AddColumn(CollectionEditorItemListColumn column) {
            var columnInfo = new MultiColumnListBoxColumnInfo(column.FieldName, column.Width, column.Caption) {
                Alignment = column.Alignment,
                FixedWidth = column.FixedWidth
            };
            Properties.Columns.Add(columnInfo);
        }

        void ICollectionEditorItemList.AdjustColumnWidth(int columnIndex) {
            // At a scale of 1 the padding is 2, so a best width of 80 becomes 84 pixels;
            // LayoutChanged then recomputes the layout for the new width.
            int width = CalcColumnBestWidth(columnIndex);
            width += ColumnContentPadding * 2;
            Properties.Columns[columnIndex].Width = width;
            LayoutChanged();
        }

        void ICollectionEditorItemList.ClearColumns() {
            Properties.Columns.Clear();
        }

        /// <summary>
        /// The rows are refreshed from the data source first, so the result value and the layout
        /// that follow are computed from current data.
        /// </summary>
        void ICollectionEditorItemList.Update() {
            if(Properties != null)
                Properties.DataAdapter.RefreshData();
            UpdateResultValue();
            LayoutChanged();
        }

        System.Windows.Forms.Control ICollectionEditorItemList.Control {
            get { return this; }
        }

        object ICollectionEditorItemList.DataSource {
            get { return Properties.DataSource; }
            set { Properties.DataSource = value; }
        }

        bool ICollectionEditorItemList.ShowHeader {
            get { return Properties.ShowHeader; }
            set { Properties.ShowHeader = value; }
        }

        bool ICollectionEditorItemList.ShowLines {
            get { return Properties.ShowLines; }
            set { Properties.ShowLines = value; }
        }

        protected override PopupBaseSizeableFormPainter CreatePainter() {
            return new CollectionEditorItemsListPainter();
        }

        class CollectionEditorItemsListPainter : XtraEditors.MultiColumnListBoxPainter {
            /// <summary>
            /// The empty body means no horizontal separators are drawn between rows; the rest of
            /// the drawing stays with the base painter.
            /// </summary>
            protected override void DrawHorizontalGridLines(DevExpress.Utils.Drawing.GraphicsCache cache, MultiColumnListBoxViewInfo vi, System.Drawing.Brush brush, int lineWidth) {
                //no horizontal grid lines
            }
        }
    }
}
