// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.BindingErrorEventArgs.
using System;

namespace DevExpress.Utils.MVVM
{
    public class BindingErrorEventArgs : EventArgs
    {
        public BindingErrorEventArgs(Exception exception) { Exception = exception; }
        public Exception Exception { get; }
    }
}
