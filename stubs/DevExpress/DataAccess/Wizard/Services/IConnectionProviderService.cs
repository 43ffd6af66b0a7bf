// Stand-in for the DevExpress library: DevExpress.DataAccess.Wizard.Services.IConnectionProviderService.
using DevExpress.DataAccess.Sql;

namespace DevExpress.DataAccess.Wizard.Services
{
    public interface IConnectionProviderService
    {
        SqlDataConnection LoadConnection(string connectionName);
    }
}
