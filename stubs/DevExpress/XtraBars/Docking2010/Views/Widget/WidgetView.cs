// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.WidgetView.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>A view of widget documents: a TableLayoutPanel of Rows x Columns, each document's control (asked for by
    /// QueryControl once) in a WidgetContainer at its RowIndex/ColumnIndex with its spans (in the stack and free layouts: a
    /// column for each document not docked to another, the docked ones below or beside their target). Documents added or
    /// removed after it is shown are laid out at the end of the update (EndUpdate, LayoutChanged). Its layout is saved and
    /// restored as a small XML document.</summary>
    public class WidgetView : BaseView, System.ComponentModel.ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }

        public WidgetView() { }
        public WidgetView(System.ComponentModel.IContainer container) : base(container) { }
        public List<ColumnDefinition> Columns { get; } = new List<ColumnDefinition>();
        public List<RowDefinition> Rows { get; } = new List<RowDefinition>();
        public List<BaseDocument> Documents { get; } = new List<BaseDocument>();
        public LayoutMode LayoutMode { get; set; }
        /// <summary>The defaults of the view's documents; kept, the stand-in draws no document buttons.</summary>
        public DocumentProperties DocumentProperties { get; } = new DocumentProperties();
        /// <summary>Animations and the loading indicator are not drawn by the stand-in; the settings are kept.</summary>
        public DevExpress.Utils.DefaultBoolean AllowDocumentStateChangeAnimation { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowDragDropWobbleAnimation { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowStartupAnimation { get; set; }
        public DevExpress.Utils.DefaultBoolean UseLoadingIndicator { get; set; }
        public StackGroup RootContainer { get; } = new StackGroup();
        /// <summary>Floating documents (the stand-in floats none).</summary>
        public List<BaseDocument> FloatDocuments { get; } = new List<BaseDocument>();
        int updates;
        Control shownIn;
        TableLayoutPanel table;
        public void BeginUpdate() { updates++; }
        /// <summary>Ends an update; the outermost lays the documents out again once the view is shown.</summary>
        public void EndUpdate() { if (updates > 0) updates--; LayoutChanged(); }
        /// <summary>The group documents are docked to: the root container.</summary>
        public StackGroup DocumentGroup { get { return RootContainer; } }
        public event EventHandler<QueryControlEventArgs> QueryControl;
        /// <summary>Documents are not dragged, floated or docked by the stand-in; handlers are kept.</summary>
        public event EventHandler<DocumentCancelEventArgs> BeginDocking;
        public event EventHandler<DocumentCancelEventArgs> BeginFloating;
        public event EventHandler BeginDragging;
        public event EventHandler<DocumentEventArgs> Floating;
        public event EventHandler<PopupMenuShowingEventArgs> PopupMenuShowing;
        public event EventHandler<QueryControlEventArgs> QueryMaximizedControl;
        public event EventHandler<DeferredControlLoadEventArgs> ControlShown;
        /// <summary>The stand-in's saved layouts carry no version: declared for handlers, not raised.</summary>
        public event EventHandler<DevExpress.Utils.LayoutUpgradeEventArgs> LayoutUpgrade;

        public void SaveLayoutToStream(Stream stream) { new XDocument(new XElement("WidgetView")).Save(stream); }
        /// <summary>As SaveLayoutToStream(stream); the flag (whether to save all settings) changes nothing in the small layout.</summary>
        public void SaveLayoutToStream(Stream stream, bool saveAll) { SaveLayoutToStream(stream); }
        /// <summary>Settings of the free layout mode (kept).</summary>
        public FreeLayoutProperties FreeLayoutProperties { get; } = new FreeLayoutProperties();
        public Orientation Orientation { get; set; }
        /// <summary>The active document (kept), or null.</summary>
        public BaseDocument ActiveDocument { get; set; }
        int animationUpdates;
        /// <summary>Counts nested update blocks; the stand-in draws no animations.</summary>
        public void BeginUpdateAnimation() { animationUpdates++; }
        public void EndUpdateAnimation() { if (animationUpdates > 0) animationUpdates--; }
        public bool IsInitializing { get; private set; }
        /// <summary>True while RestoreLayoutFromStream runs.</summary>
        public bool IsLoading { get; private set; }
        /// <summary>Lays the documents out again (outside an update, once the view is shown).</summary>
        public void LayoutChanged() { if (updates == 0 && shownIn != null) Build(shownIn); }
        /// <summary>Closes a document (its header's close button): it leaves the view, its control is disposed.</summary>
        internal void Close(Document document) { Documents.Remove(document); if (ActiveDocument == document) ActiveDocument = null; LayoutChanged(); }
        public void RestoreLayoutFromStream(Stream stream) { IsLoading = true; try { XDocument.Load(stream); } finally { IsLoading = false; } }

        /// <summary>Each document's column and row: its own in the table layout; else a column for each document not docked to
        /// another, and a docked one below (or beside) its target.</summary>
        Dictionary<BaseDocument, Point> Cells()
        {
            var cells = new Dictionary<BaseDocument, Point>();
            int next = 0;
            foreach (var d in Documents)
            {
                var doc = d as Document;
                if (LayoutMode == LayoutMode.TableLayout) cells[d] = new Point(doc?.ColumnIndex ?? 0, doc?.RowIndex ?? 0);
                else if (doc?.DockedTo != null && cells.TryGetValue(doc.DockedTo, out var t)) cells[d] = doc.DockedBelow ? new Point(t.X, t.Y + 1) : new Point(t.X + 1, t.Y);
                else cells[d] = new Point(next++, 0);
            }
            return cells;
        }

        internal override void Build(Control container)
        {
            shownIn = container;
            var old = table;
            var cells = Cells();
            int columns = Math.Max(1, Columns.Count), rows = Math.Max(1, Rows.Count);
            if (LayoutMode != LayoutMode.TableLayout && cells.Count > 0) { columns = cells.Values.Max(c => c.X) + 1; rows = cells.Values.Max(c => c.Y) + 1; }
            table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = columns, RowCount = rows };
            for (int c = 0; c < columns; c++) table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100f / columns));
            for (int r = 0; r < rows; r++) table.RowStyles.Add(new RowStyle(SizeType.Percent, 100f / rows));
            table.SuspendLayout();
            container.Controls.Add(table);
            table.BringToFront();
            foreach (var d in Documents)
            {
                bool shown = d.Control != null && !d.Control.IsDisposed;
                var e = new QueryControlEventArgs(d) { Control = shown ? d.Control : null };
                if (!shown) QueryControl?.Invoke(this, e);
                if (e.Control == null) continue;
                var doc = d as Document;
                var host = new WidgetContainer { Document = doc, Manager = Manager, Dock = DockStyle.Fill };
                e.Control.Dock = DockStyle.Fill;
                host.Controls.Add(e.Control);
                d.Control = e.Control;
                table.Controls.Add(host, Math.Min(cells[d].X, columns - 1), Math.Min(cells[d].Y, rows - 1));
                if (doc != null) { table.SetColumnSpan(host, Math.Max(1, doc.ColumnSpan)); table.SetRowSpan(host, Math.Max(1, doc.RowSpan)); }
                if (!shown) ControlShown?.Invoke(this, new DeferredControlLoadEventArgs(d, e.Control));
            }
            table.ResumeLayout();
            // The controls of documents still in the view moved to the new table; the rest go with the old one.
            if (old != null) { container.Controls.Remove(old); old.Dispose(); }
            foreach (var maximized in container.Controls.OfType<WidgetContainer>().Where(c => c.ShowsMaximized).ToList()) maximized.BringToFront();
        }
    }
}
