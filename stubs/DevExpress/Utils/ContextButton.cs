// Stand-in for the DevExpress library: DevExpress.Utils.ContextButton.

namespace DevExpress.Utils
{
    public class ContextButton : ContextItem
    {
        public string Caption { get; set; } = "";
    }
}
