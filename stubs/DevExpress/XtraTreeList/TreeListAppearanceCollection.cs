// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListAppearanceCollection.
using DevExpress.Utils;

namespace DevExpress.XtraTreeList
{
    /// <summary>
    /// Only four appearances exist in this stub; the library's collection also holds others, such
    /// as HeaderPanel.
    /// </summary>
    public class TreeListAppearanceCollection : System.Collections.Generic.IEnumerable<AppearanceObject>
    {
        public AppearanceObject EvenRow { get; } = new AppearanceObject();
        public AppearanceObject OddRow { get; } = new AppearanceObject();
        public AppearanceObject Row { get; } = new AppearanceObject();
        public AppearanceObject FocusedRow { get; } = new AppearanceObject();
        /// <summary>The appearances, for a loop over all of them.</summary>
        public System.Collections.Generic.IEnumerator<AppearanceObject> GetEnumerator() { yield return Row; yield return EvenRow; yield return OddRow; yield return FocusedRow; }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
