// Stand-in for the DevExpress library: the designer host of a design panel (IDesignerHost there).
using System.ComponentModel;
using System.ComponentModel.Design;

namespace DevExpress.XtraReports.UserDesigner
{
    /// <summary>The services of a design panel and the report it designs.</summary>
    public class XRDesignerHost : ServiceContainer
    {
        public XRDesignerHost(IComponent rootComponent) { RootComponent = rootComponent; }
        public IComponent RootComponent { get; }
    }
}
