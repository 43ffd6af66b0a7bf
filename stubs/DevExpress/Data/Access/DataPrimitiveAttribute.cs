// Stand-in for the DevExpress library: DevExpress.Data.Access.DataPrimitiveAttribute.
namespace DevExpress.Data.Access
{
    [System.AttributeUsage(System.AttributeTargets.Class)]
    public class DataPrimitiveAttribute : System.Attribute { }
}
