// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.DocumentManager.
namespace DevExpress.XtraBars.Docking2010
{
    /// <summary>The manager that widget documents belong to.</summary>
    public class DocumentManager : System.ComponentModel.Component
    {
    }
}
