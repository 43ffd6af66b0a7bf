// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ResourceMappingInfo.
using System;

namespace DevExpress.XtraScheduler
{
    public class ResourceMappingInfo { public string Id { get; set; } = ""; public string Caption { get; set; } = ""; }
}
