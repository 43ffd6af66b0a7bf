// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs.
namespace DevExpress.XtraVerticalGrid.Events
{
    public class CellValueChangedEventArgs : System.EventArgs
    {
        /// <summary>
        /// Only Value is carried here; the library's arguments also give the Row and RecordIndex.
        /// </summary>
        public CellValueChangedEventArgs(object value) { Value = value; }
        public object Value { get; }
    }
}
