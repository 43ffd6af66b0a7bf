// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.IAutoHeightControl.
using System;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>An editor whose height follows its content.</summary>
    public interface IAutoHeightControl
    {
        event EventHandler HeightChanged;
    }
}
