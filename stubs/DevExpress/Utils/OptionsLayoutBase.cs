// Stand-in for the DevExpress library: DevExpress.Utils.OptionsLayoutBase.
namespace DevExpress.Utils
{
    public class OptionsLayoutBase
    {
        /// <summary>Options that save and restore every part of a layout.</summary>
        public static OptionsLayoutBase FullLayout { get { return new OptionsLayoutBase(); } }
    }
}
