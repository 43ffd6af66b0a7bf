// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Resource.
using System;

namespace DevExpress.XtraScheduler
{
    public class Resource
    {
        public Resource(object id, string caption) { Id = id; Caption = caption; }
        public object Id { get; set; }
        public string Caption { get; set; }
        public override string ToString() { return Caption; }
    }
}
