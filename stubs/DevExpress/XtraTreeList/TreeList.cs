// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeList.
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using DevExpress.Utils;
using DevExpress.XtraTreeList.Columns;

namespace DevExpress.XtraTreeList
{
    /// <summary>A tree of nodes with columns; its layout (the columns' order, sorting and widths) is saved as XML.</summary>
    public class TreeList : TreeView
    {
        public TreeListColumnCollection Columns { get; } = new TreeListColumnCollection();

        public void SaveLayoutToStream(Stream stream, OptionsLayoutBase options)
        {
            new XDocument(new XElement("XtraSerializer", Columns.Select(c => new XElement("Column",
                new XAttribute("FieldName", c.FieldName ?? ""), new XAttribute("VisibleIndex", c.VisibleIndex),
                new XAttribute("SortIndex", c.SortIndex), new XAttribute("SortOrder", c.SortOrder), new XAttribute("Width", c.Width))))).Save(stream);
        }
    }
}
