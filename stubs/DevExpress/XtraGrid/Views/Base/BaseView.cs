// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.BaseView.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraGrid;

namespace DevExpress.XtraGrid.Views.Base
{
    public class BaseView : Component, ISupportInitialize
    {
        public GridControl GridControl { get; set; }
        public string Name { get; set; }
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public event EventHandler DoubleClick;
        protected internal void RaiseDoubleClick(EventArgs e) { DoubleClick?.Invoke(this, e); }
        /// <summary>Called by the grid when its data source or view changes.</summary>
        protected internal virtual void OnDataSourceChanged() { }
        public void BeginInit() { }
        public void EndInit() { }
        public bool Focus() { return GridControl != null && GridControl.Focus(); }
    }
}
