// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.BaseView.
using System;
using System.ComponentModel;
using System.IO;
using System.Xml.Linq;
using DevExpress.Utils;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>A view of a GridControl; its layout is saved and restored as XML.</summary>
    public class BaseView : Component, ISupportInitialize
    {
        /// <summary>The number of rows the view shows (a column view's rows; 0 for other views).</summary>
        public int RowCount { get { return this is ColumnView c ? c.RowCount : 0; } }
        int lockUpdate;

        public GridControl GridControl { get; set; }
        /// <summary>Shows the data source's rows again (the column views refresh their grid).</summary>
        public virtual void RefreshData() { }
        public string Name { get; set; } = "";
        public object Tag { get; set; }
        /// <summary>The rows a view shows; a view without data rows has none.</summary>
        public string ViewCaption { get; set; } = "";
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        /// <summary>Raised when the grid control is double-clicked.</summary>
        public event EventHandler DoubleClick;
        protected internal void RaiseDoubleClick(EventArgs e) { DoubleClick?.Invoke(this, e); }
        public event System.Windows.Forms.MouseEventHandler MouseUp;
        protected internal void RaiseMouseUp(System.Windows.Forms.MouseEventArgs e) { MouseUp?.Invoke(this, e); }
        public event System.Windows.Forms.KeyPressEventHandler KeyPress;
        protected internal void RaiseKeyPress(System.Windows.Forms.KeyPressEventArgs e) { KeyPress?.Invoke(this, e); }
        public event System.Windows.Forms.KeyEventHandler KeyDown;
        protected internal void RaiseKeyDown(System.Windows.Forms.KeyEventArgs e) { KeyDown?.Invoke(this, e); }
        public event System.Windows.Forms.MouseEventHandler MouseDown;
        public event System.Windows.Forms.MouseEventHandler MouseMove;
        public event System.Windows.Forms.KeyEventHandler KeyUp;
        protected internal void RaiseMouseDown(System.Windows.Forms.MouseEventArgs e) { MouseDown?.Invoke(this, e); }
        protected internal void RaiseMouseMove(System.Windows.Forms.MouseEventArgs e) { MouseMove?.Invoke(this, e); }
        protected internal void RaiseKeyUp(System.Windows.Forms.KeyEventArgs e) { KeyUp?.Invoke(this, e); }
        public event EventHandler Click;
        /// <summary>Raised after the view's layout changes.</summary>
        public event EventHandler Layout;
        protected internal void RaiseClick(EventArgs e) { Click?.Invoke(this, e); }
        /// <summary>Raised when the grid's data source (or the view's grid) changes.</summary>
        public event EventHandler DataSourceChanged;
        /// <summary>Called by the grid when its data source or view changes.</summary>
        protected internal virtual void OnDataSourceChanged() { DataSourceChanged?.Invoke(this, EventArgs.Empty); }
        /// <summary>What lies at a client point of the grid: a data row (RowHandle) and the column of its cell there, or none.</summary>
        public DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo CalcHitInfo(System.Drawing.Point pt)
        {
            int row = GridControl == null ? GridControl.InvalidRowHandle : GridControl.RowAt(pt);
            return new DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo { HitPoint = pt, RowHandle = row, Column = row >= 0 ? GridControl.ColumnAt(pt.X) : null, HitTest = row >= 0 ? DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Row : DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.None };
        }
        public bool Focus() { return GridControl != null && GridControl.Focus(); }

        public void BeginInit() { BeginUpdate(); }
        public void EndInit() { EndUpdate(); }
        public virtual void BeginUpdate() { lockUpdate++; }
        public virtual void EndUpdate() { if (lockUpdate > 0) lockUpdate--; LayoutChanged(); }
        public bool IsUpdateLocked { get { return lockUpdate > 0; } }
        /// <summary>Shows the view's current columns in its grid, unless updates are locked.</summary>
        public virtual void LayoutChanged() { if (lockUpdate == 0 && GridControl != null) GridControl.RefreshView(); if (lockUpdate == 0) Layout?.Invoke(this, EventArgs.Empty); }

        protected virtual XElement SaveLayoutCore() { return new XElement("XtraSerializer"); }
        protected virtual void RestoreLayoutCore(XElement root) { }

        public void SaveLayoutToStream(Stream stream) { SaveLayoutToStream(stream, OptionsLayoutBase.FullLayout); }
        public void SaveLayoutToStream(Stream stream, OptionsLayoutBase options) { new XDocument(SaveLayoutCore()).Save(stream); }
        public void SaveLayoutToXml(string xmlFile) { new XDocument(SaveLayoutCore()).Save(xmlFile); }
        public void RestoreLayoutFromStream(Stream stream) { RestoreLayoutCore(XDocument.Load(stream).Root); }
        public void RestoreLayoutFromStream(Stream stream, OptionsLayoutBase options) { RestoreLayoutFromStream(stream); }
        public void RestoreLayoutFromXml(string xmlFile) { RestoreLayoutCore(XDocument.Load(xmlFile).Root); }
        /// <summary>Whether the grid's focused view is this one.</summary>
        public bool IsFocusedView { get { return GridControl != null && ReferenceEquals(GridControl.FocusedView, this); } }
        /// <summary>Whether this view is a detail (a view of the grid other than its main view).</summary>
        public bool IsDetailView { get { return GridControl != null && !ReferenceEquals(GridControl.MainView, this); } }
    }
}
