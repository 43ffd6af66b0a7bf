// Stand-in for the DevExpress library: DevExpress.XtraBars.Localization.BarString.

namespace DevExpress.XtraBars.Localization
{
    /// <summary>Ids of the bar and ribbon texts (the code uses them by number).</summary>
    public enum BarString { None = 0 }
}
