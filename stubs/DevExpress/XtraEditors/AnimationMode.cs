// Stand-in for the DevExpress library: DevExpress.XtraEditors.AnimationMode.
using System;

namespace DevExpress.XtraEditors
{
    public enum AnimationMode { Default, EnableAll, EnableFluentAnimationsOnly, Disabled }
}
