// Stand-in for the DevExpress library: DevExpress.Utils.DefaultBoolean.


namespace DevExpress.Utils
{
    public enum DefaultBoolean { True = 0, False = 1, Default = 2 }
}
