// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionControlElement.
using System;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>One header of an accordion; expanded, it shows its content container below.</summary>
    public class AccordionControlElement
    {
        bool expanded;
        public string Text { get; set; } = "";
        public object Tag { get; set; }
        public string Name { get; set; } = "";
        public ElementStyle Style { get; set; }
        public AccordionContentContainer ContentContainer { get; set; }
        public bool Expanded { get { return expanded; } set { if (expanded == value) return; expanded = value; ExpandedChanged?.Invoke(this, EventArgs.Empty); } }
        internal event EventHandler ExpandedChanged;
        internal int HeaderTop;
    }
}
