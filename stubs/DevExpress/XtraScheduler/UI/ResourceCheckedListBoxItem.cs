// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ResourceCheckedListBoxItem.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A list item standing for a resource; it reads as the resource's caption.</summary>
    public class ResourceCheckedListBoxItem : DevExpress.XtraEditors.Controls.CheckedListBoxItem
    {
        public ResourceCheckedListBoxItem(Resource resource) : base(resource, resource?.Caption) { Resource = resource; }
        public Resource Resource { get; }
        public override string ToString() { return Resource?.Caption ?? ""; }
    }
}
