// Stand-in for the DevExpress library: DevExpress.Utils.Filtering.FilteringUIFieldRetrievingEventArgs.
namespace DevExpress.Utils.Filtering
{
    /// <summary>Raised for each field the filtering UI would show; Cancel leaves the field out.</summary>
    public class FilteringUIFieldRetrievingEventArgs : System.ComponentModel.CancelEventArgs
    {
        public FilteringUIFieldRetrievingEventArgs(string propertyName) { PropertyName = propertyName; }
        public string PropertyName { get; }
    }
}
