// Stand-in for the DevExpress library: DevExpress.Utils.Filtering.FilteringUIContext.
using System;
using System.ComponentModel;
using System.Linq;
using DevExpress.XtraBars.Navigation;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.Utils.Filtering
{
    /// <summary>
    /// Builds a filter panel for the columns of its client view: RetrieveFields puts one element a
    /// visible column (not cancelled in FieldRetrieving) into the accordion control it is bound to.
    /// </summary>
    public class FilteringUIContext : Component, ISupportInitialize
    {
        public FilteringUIContext() { }
        public FilteringUIContext(IContainer container) { if (container != null) container.Add(this); }

        public AccordionControl Control { get; set; }
        public object Client { get; set; }
        public event EventHandler<FilteringUIFieldRetrievingEventArgs> FieldRetrieving;

        public void RetrieveFields()
        {
            if (Control == null) return;
            Control.Elements.Clear();
            var view = Client as ColumnView;
            if (view == null) return;
            foreach (var c in view.Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex))
            {
                var e = new FilteringUIFieldRetrievingEventArgs(c.FieldName);
                if (FieldRetrieving != null) FieldRetrieving(this, e);
                if (!e.Cancel) Control.Elements.Add(new AccordionControlElement { Text = c.GetCaption(), Tag = c.FieldName });
            }
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
