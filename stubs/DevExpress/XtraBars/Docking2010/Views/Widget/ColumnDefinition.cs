// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.ColumnDefinition.
using System.ComponentModel;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>One track of a widget view's table layout.</summary>
    public class ColumnDefinition : ISupportInitialize
    {
        public Length Length { get; } = new Length();
        public void BeginInit() { }
        public void EndInit() { }
    }
}
