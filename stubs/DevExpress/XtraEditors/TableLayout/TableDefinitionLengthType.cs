// Stand-in for the DevExpress library: DevExpress.XtraEditors.TableLayout.TableDefinitionLengthType.

namespace DevExpress.XtraEditors.TableLayout
{
    public enum TableDefinitionLengthType { Star, Pixel, AutoSize }
}
