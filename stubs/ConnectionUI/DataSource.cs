// Stand-in for Microsoft.Data.ConnectionUI: DataSource and DataProvider.
using System.Collections.Generic;

namespace Microsoft.Data.ConnectionUI
{
    public class DataProvider
    {
        public static readonly DataProvider SqlDataProvider = new DataProvider("System.Data.SqlClient");
        public DataProvider(string name) { Name = name; }
        public string Name { get; private set; }
    }

    public class DataSource
    {
        public static readonly DataSource SqlDataSource = new DataSource("MicrosoftSqlServer");
        /// <summary>
        /// Providers starts empty, so SqlDataSource lists no provider here, unlike the library,
        /// where it holds SqlDataProvider.
        /// </summary>
        public DataSource(string name) { Name = name; Providers = new List<DataProvider>(); }
        public string Name { get; private set; }
        public ICollection<DataProvider> Providers { get; private set; }
    }
}
