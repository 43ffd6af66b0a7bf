// Stand-in for the DevExpress library: DevExpress.Utils.Serializing.XtraSerializationVisibility.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Serializing
{
    public enum XtraSerializationVisibility
    {
        Hidden, Visible, Content, Collection, Reference, SimpleCollection, NameCollection
    }
}
