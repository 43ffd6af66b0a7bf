// Stand-in for the DevExpress library: DevExpress.Utils.Guard.
namespace DevExpress.Utils
{
    public static class Guard
    {
        public static void ArgumentNotNull(object value, string name) { if (value == null) throw new System.ArgumentNullException(name); }
    }
}
