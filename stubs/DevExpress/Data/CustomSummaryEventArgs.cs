// Stand-in for the DevExpress library: DevExpress.Data.CustomSummaryEventArgs.
using System;

namespace DevExpress.Data
{
    /// <summary>One step of a custom summary: Start, then Calculate for each row, then Finalize; TotalValue is the result.</summary>
    public class CustomSummaryEventArgs : EventArgs
    {
        public CustomSummaryEventArgs(CustomSummaryProcess process, object item, int rowHandle, object fieldValue, int groupRowHandle, bool isTotalSummary)
        { SummaryProcess = process; Item = item; RowHandle = rowHandle; FieldValue = fieldValue; GroupRowHandle = groupRowHandle; IsTotalSummary = isTotalSummary; }
        public CustomSummaryProcess SummaryProcess { get; }
        public object Item { get; }
        public int RowHandle { get; }
        public object FieldValue { get; }
        public int GroupRowHandle { get; }
        public int GroupLevel { get; set; }
        public bool IsTotalSummary { get; }
        public bool IsGroupSummary { get { return !IsTotalSummary; } }
        public object TotalValue { get; set; }
        public bool TotalValueReady { get; set; }
    }
}
