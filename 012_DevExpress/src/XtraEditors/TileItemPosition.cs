/*
 * Holds a tile item's place in a group's grid as five integer coordinates, plus a reference to the
 * owning group info. Clone and Assign copy only the five integers, so a clone has no GroupInfo and
 * Assign leaves the target's GroupInfo unchanged. ToString prints the same five values.
 */
namespace DevExpress.XtraEditors {
    public class TileItemPosition {
        public TileItemPosition(int groupColumn, int row, int column, int subRow, int subColumn) {
            this.GroupColumn = groupColumn;
            this.Row = row;
            this.Column = column;
            this.SubRow = subRow;
            this.SubColumn = subColumn;
        }
        public TileItemPosition() {
        }
        public int GroupColumn {
            get;
            set;
        }
        public int Row {
            get;
            set;
        }
        public int Column {
            get;
            set;
        }
        public int SubColumn {
            get;
            set;
        }
        public int SubRow {
            get;
            set;
        }
        public TileLordeNorInfo GroupInfo {
            get;
            set;
        }
        /// <summary>
        /// LayoutGroup calls this so that each item view info gets its own position object instead
        /// of sharing the layout item's object.
        /// </summary>
        public TileItemPosition Clone() {
            return new TileItemPosition(this.GroupColumn, this.Row, this.Column, this.SubRow, this.SubColumn);
        }
        public void Assign(TileItemPosition pos) {
            this.GroupColumn = pos.GroupColumn;
            this.Row = pos.Row;
            this.Column = pos.Column;
            this.SubColumn = pos.SubColumn;
            this.SubRow = pos.SubRow;
        }
        public override string ToString() {
            return string.Format("GroupColumn = {0}; Row = {1}; Column = {2}; SubRow = {3}; SubColumn = {4}", GroupColumn, Row, Column, SubRow, SubColumn);
        }
    }
}
