// Stand-in for the DevExpress library: DevExpress.DataAccess.Sql.SqlDataSource.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.DataAccess.Sql
{
    /// <summary>Holds its connection, queries and relations; Fill raises ConfigureDataConnection and, where the
    /// connection is a connection string, runs the queries into Result (tables named after the queries, joined by
    /// the relations). The rows a report reads come from Result.</summary>
    public class SqlDataSource : Component, IListSource
    {
        public SqlDataSource() { }
        public SqlDataSource(IContainer container) { if (container != null) container.Add(this); }
        public SqlDataSource(string connectionName) { ConnectionName = connectionName; }
        public SqlDataSource(DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase connectionParameters) { ConnectionParameters = connectionParameters; }
        public string Name { get; set; }
        public string ConnectionName { get; set; }
        public DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase ConnectionParameters { get; set; }
        public QueryList Queries { get; } = new QueryList();
        public MasterDetailList Relations { get; } = new MasterDetailList();
        public string ResultSchemaSerializable { get; set; }
        public System.Data.DataSet Result { get; } = new System.Data.DataSet();
        public event EventHandler<ConfigureDataConnectionEventArgs> ConfigureDataConnection;
        public void Fill() { Fill(null); }
        /// <summary>Fill with the values of the report's parameters that the queries' expressions name ("?p").</summary>
        internal void Fill(Func<string, object> parameterValue)
        {
            var e = new ConfigureDataConnectionEventArgs(ConnectionName, ConnectionParameters);
            ConfigureDataConnection?.Invoke(this, e);
            ConnectionParameters = e.ConnectionParameters;
            var custom = ConnectionParameters as DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters;
            if (custom != null && !string.IsNullOrEmpty(custom.ConnectionString) && Queries.Count > 0)
                SqlDataSourceFiller.Fill(this, custom.ConnectionString, parameterValue);
        }
        bool IListSource.ContainsListCollection { get { return true; } }
        System.Collections.IList IListSource.GetList() { return ((IListSource)Result).GetList(); }
        public class QueryList : List<SqlQuery> { public void AddRange(SqlQuery[] items) { base.AddRange(items); } }
        public class MasterDetailList : List<MasterDetailInfo>
        {
            public void AddRange(MasterDetailInfo[] items) { base.AddRange(items); }
            public void Add(string masterQueryName, string detailQueryName, string parentKeyColumn, string nestedKeyColumn)
            {
                var info = new MasterDetailInfo(masterQueryName, detailQueryName);
                info.KeyColumns.Add(new RelationColumnInfo(parentKeyColumn, nestedKeyColumn));
                Add(info);
            }
        }
    }
}
