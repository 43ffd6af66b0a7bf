// Stand-in for the DevExpress library: DevExpress.Utils.PeekFormButton.
using System;
using DevExpress.XtraEditors.ButtonPanel;

namespace DevExpress.Utils
{
    public class PeekFormButton : IBaseButton { IButtonProperties IBaseButton.Properties { get { return null; } } }
}
