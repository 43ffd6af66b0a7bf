// Stand-in for the DevExpress library: DevExpress.XtraReports.Configuration.StorageOptions.
namespace DevExpress.XtraReports.Configuration
{
    /// <summary>Where the designer's report storage keeps its layouts.</summary>
    public class StorageOptions
    {
        public string RootDirectory { get; set; } = "";
    }
}
