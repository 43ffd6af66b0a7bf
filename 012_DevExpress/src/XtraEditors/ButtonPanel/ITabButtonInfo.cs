/*
 * Declares a read-only caption, color and checked state for a tab button.
 */
using DevExpress.XtraEditors.Repository;
using System.Drawing;
namespace DevExpress.XtraEditors.ButtonPanel {
    public interface ITabButtonInfo {
        string Caption { get; }
        Color Color { get; }
        bool Checked { get; }
    }
}
