// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.SummaryFunc.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public enum SummaryFunc { Sum, Avg, Min, Max, Count, Custom, DCount, DSum, DAvg, RunningSum, Percentage, Median, Var, VarP, StdDev, StdDevP, RecordNumber }
}
