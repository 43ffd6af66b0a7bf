/*
 * Holds an immutable description of one item-list column: field name, width, caption, alignment
 * and whether the width is fixed. The item list copies these values into a list box column when
 * the column is added.
 */
namespace DevExpress.Utils.Design {
    using DevExpress.Utils;

    public class CollectionEditorItemListColumn {
        readonly string fieldName;
        readonly int width;
        readonly string caption;
        readonly HorzAlignment alignment;
        readonly bool fixedWidth;

        public CollectionEditorItemListColumn(string fieldName, int width, string caption, HorzAlignment alignment, bool fixedWidth) {
            this.fieldName = fieldName;
            this.width = width;
            this.caption = caption;
            this.alignment = alignment;
            this.fixedWidth = fixedWidth;
        }

        /// <summary>
        /// Shorthand for a column with default alignment and a width that is not fixed.
        /// </summary>
        public CollectionEditorItemListColumn(string fieldName, int width, string caption) : this(fieldName, width, caption, HorzAlignment.Default, false) { }

        public string FieldName => fieldName;

        public int Width => width;

        public string Caption => caption;

        public HorzAlignment Alignment => alignment;

        public bool FixedWidth => fixedWidth;
    }
}
