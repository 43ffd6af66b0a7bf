/*
 * Holds precomputed tile table sizes: an item height, a height value for each length, and
 * auto-height settings for each row.
 */
namespace DevExpress.XtraEditors.TableLayout {
    using System.Collections.Generic;

    public class TileItemOptimizedTableSettings {
        /// <summary>
        /// TableDefinitionLength does not override Equals or GetHashCode, so entries are found by
        /// instance rather than by equal value and type.
        /// </summary>
        public Dictionary<TableDefinitionLength, double> RowHeightValues { get { return rowHeightValues; } }
        public int ItemHeight { get; set; }
        public List<RowAutoHeightSettigns> RowAutoHeightValues { get { return rowAutoHeightValues; } }
        Dictionary<TableDefinitionLength, double> rowHeightValues = new Dictionary<TableDefinitionLength, double>();
        List<RowAutoHeightSettigns> rowAutoHeightValues = new List<RowAutoHeightSettigns>();
    }

    public class RowAutoHeightSettigns {
        public TableDefinitionLengthType Type { get; set; }
        public int Height { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingBottom { get; set; }
        public bool AutoHeight { get; set; }
    }
}
