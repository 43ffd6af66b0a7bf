// Stand-in for the DevExpress library: System.ComponentModel.DXHelpExcludeAttribute.
using System;

namespace System.ComponentModel
{
    [AttributeUsage(AttributeTargets.All)]
    public sealed class DXHelpExcludeAttribute : Attribute
    {
        public DXHelpExcludeAttribute(bool exclude) { Exclude = exclude; }
        public bool Exclude { get; private set; }
    }
}
