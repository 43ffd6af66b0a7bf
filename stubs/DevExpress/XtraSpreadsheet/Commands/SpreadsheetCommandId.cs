// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.Commands.SpreadsheetCommandId.
namespace DevExpress.XtraSpreadsheet.Commands
{
    /// <summary>Names a spreadsheet command (the CommandName of a ribbon item).</summary>
    public struct SpreadsheetCommandId
    {
        /// <summary>
        /// Command ids here are built from names, unlike DevExpress, whose ids wrap an integer
        /// value.
        /// </summary>
        public SpreadsheetCommandId(string name) { Name = name ?? ""; }
        public string Name { get; }
        public static readonly SpreadsheetCommandId FileSave = new SpreadsheetCommandId("FileSave");
        public static bool operator ==(SpreadsheetCommandId a, SpreadsheetCommandId b) { return a.Name == b.Name; }
        public static bool operator !=(SpreadsheetCommandId a, SpreadsheetCommandId b) { return a.Name != b.Name; }
        public override bool Equals(object obj) { return obj is SpreadsheetCommandId other && other.Name == Name; }
        public override int GetHashCode() { return (Name ?? "").GetHashCode(); }
        public override string ToString() { return Name; }
    }
}
