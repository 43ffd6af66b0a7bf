// Stand-in for the DevExpress library: DevExpress.Data.DataColumnInfoCollection.
using System.Collections.ObjectModel;
using System.Linq;

namespace DevExpress.Data
{
    public class DataColumnInfoCollection : Collection<DataColumnInfo>
    {
        /// <summary>The column of this name, or null.</summary>
        public DataColumnInfo this[string name] { get { return this.FirstOrDefault(c => c.Name == name); } }
    }
}
