// Stand-in for the DevExpress library: DevExpress.XtraBars.Localization.BarLocalizer.

namespace DevExpress.XtraBars.Localization
{
    /// <summary>Texts of the bars and ribbons; Active is the localizer in use.</summary>
    public class BarLocalizer
    {
        static BarLocalizer active = new BarLocalizer();
        public static BarLocalizer Active { get { return active; } set { active = value ?? new BarLocalizer(); } }
        /// <summary>The text of an id (its name, as the stand-in has no English texts).</summary>
        public virtual string GetLocalizedString(BarString id) { return id.ToString(); }
    }
}
