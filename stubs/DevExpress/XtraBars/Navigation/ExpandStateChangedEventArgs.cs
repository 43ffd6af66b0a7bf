// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.ExpandStateChangedEventArgs.
using System;

namespace DevExpress.XtraBars.Navigation
{
    public class ExpandStateChangedEventArgs : EventArgs
    {
        public ExpandStateChangedEventArgs(AccordionControlElement element) { Element = element; }
        public AccordionControlElement Element { get; }
    }
}
