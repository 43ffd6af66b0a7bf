// Stand-in for the DevExpress library: DevExpress.XtraEditors.ButtonPanel.IBaseButton.
using System;

namespace DevExpress.XtraEditors.ButtonPanel
{
    public interface IBaseButton { }
}
