/*
 * Hands the base date-time mask manager a TimeSpanMaskManagerCore built from the same arguments,
 * so all time-span editing behavior comes from that core.
 */
using System.Windows.Forms;
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.Internal;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
    public class TimeSpanMaskManager : BaseDateTimeMaskManager {
        public TimeSpanMaskManager(RepositoryItemTimeSpanEdit properties, string mask, bool isOperatorMask, System.Globalization.CultureInfo culture, bool allowNull) :
            base(new TimeSpanMaskManagerCore(properties, mask, isOperatorMask, culture, allowNull)) { }
    }
}
