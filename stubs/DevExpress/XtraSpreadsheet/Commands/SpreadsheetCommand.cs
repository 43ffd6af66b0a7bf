// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.Commands.SpreadsheetCommand.
namespace DevExpress.XtraSpreadsheet.Commands
{
    /// <summary>A command on a spreadsheet control; the stand-in's commands do nothing unless a subclass says so.</summary>
    public class SpreadsheetCommand
    {
        public SpreadsheetCommand(ISpreadsheetControl control) { Control = control; }
        public ISpreadsheetControl Control { get; }
        public virtual void Execute() { }
    }
}
