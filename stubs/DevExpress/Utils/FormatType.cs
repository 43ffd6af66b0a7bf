// Stand-in for the DevExpress library: DevExpress.Utils.FormatType.
namespace DevExpress.Utils
{
    public enum FormatType { None, Numeric, DateTime, Custom }
}
