// Stand-in for the DevExpress library: DevExpress.Utils.VisualEffects.AdornerElementCollection.
using System.Collections.ObjectModel;

namespace DevExpress.Utils.VisualEffects
{
    public class AdornerElementCollection : Collection<AdornerElement>
    {
    }
}
