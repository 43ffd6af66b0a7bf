// Stand-in for the DevExpress library: DevExpress.Utils.HashCodeHelper.
namespace DevExpress.Utils
{
    public static class HashCodeHelper
    {
        /// <summary>Combines the hash codes of the values (null counts as 0).</summary>
        public static int CalculateGeneric(params object[] values)
        {
            unchecked
            {
                int hash = 17;
                foreach (var v in values) hash = hash * 31 + (v == null ? 0 : v.GetHashCode());
                return hash;
            }
        }
        public static int CombineGeneric(params object[] values) { return CalculateGeneric(values); }
    }
}
