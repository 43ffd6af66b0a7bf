// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.BindingConvertEventArgs.
using System;

namespace DevExpress.Utils.MVVM
{
    public class BindingConvertEventArgs : EventArgs
    {
        public BindingConvertEventArgs(object value) { Value = value; }
        public object Value { get; set; }
    }
}
