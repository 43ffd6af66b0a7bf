// Stand-in for the DevExpress library: DevExpress.Data.CustomSummaryProcess.
namespace DevExpress.Data
{
    public enum CustomSummaryProcess { Start, Calculate, Finalize }
}
