// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.RowDefinition.
using System.ComponentModel;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>One track of a widget view's table layout.</summary>
    public class RowDefinition : ISupportInitialize
    {
        public int Length { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
