// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Native.PrintingDocument.
namespace DevExpress.XtraPrinting.Native
{
    /// <summary>The pages of a printing system's document.</summary>
    public class PrintingDocument
    {
        public System.Collections.Generic.List<DevExpress.XtraPrinting.Page> Pages { get; } = new System.Collections.Generic.List<DevExpress.XtraPrinting.Page>();
    }
}
