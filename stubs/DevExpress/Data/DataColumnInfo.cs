// Stand-in for the DevExpress library: DevExpress.Data.DataColumnInfo.
using System.ComponentModel;

namespace DevExpress.Data
{
    public class DataColumnInfo
    {
        public DataColumnInfo(PropertyDescriptor descriptor) { PropertyDescriptor = descriptor; }
        public PropertyDescriptor PropertyDescriptor { get; }
        public string Name { get { return PropertyDescriptor.Name; } }
    }
}
