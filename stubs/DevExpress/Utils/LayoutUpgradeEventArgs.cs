// Stand-in for the DevExpress library: DevExpress.Utils.LayoutUpgradeEventArgs.
using System;

namespace DevExpress.Utils
{
    /// <summary>A restored layout was saved by another layout version.</summary>
    public class LayoutUpgradeEventArgs : EventArgs
    {
        public LayoutUpgradeEventArgs(string previousVersion) { PreviousVersion = previousVersion; }
        public string PreviousVersion { get; }
    }
}
