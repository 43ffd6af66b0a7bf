// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridLevelNodeCollection.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraGrid
{
    /// <summary>
    /// A plain list in this stub, without the Add(relationName, template) overload of the
    /// DevExpress collection that creates a node, adds it and returns it.
    /// </summary>
    public class GridLevelNodeCollection : List<GridLevelNode>
    {
    }
}
