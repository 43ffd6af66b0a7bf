/*
 * Holds a fixed column and row pair, with the constructor taking the column first.
 */
namespace DevExpress.XtraEditors.TableLayout {
    public class TableCell {
        public int Row { get; private set; }

        public int Column { get; private set; }

        public TableCell(int column, int row) {
            this.Row = row;
            this.Column = column;
        }
    }
}
