/*
 * Marks the constructors that the lookup column converter may use and filters the candidates down
 * to them. The attribute carries no data, so the converter reads only whether it is present.
 * Constructors without it are dropped before the base converter makes its choice.
 */
#nullable disable
using System;
using System.Reflection;
using DevExpress.Utils.Design;
using LookUpInfo = DevExpress.XtraEditors.Repository.LookUpInfo;
using DevExpress.Utils.Serializing;
using System.ComponentModel;


namespace DevExpress.XtraEditors.Controls {
    #region LookUpColumnInfoPreferredConstructorAttribute
    /// <summary>
    /// Allows applying the prefered ctor which can be selected by TypeDescriptor
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    [AttributeUsage(AttributeTargets.Constructor, AllowMultiple = false, Inherited = false)]
    public sealed class LookUpColumnInfoPreferredConstructorAttribute : Attribute {
        public LookUpColumnInfoPreferredConstructorAttribute() { }
    }
    #endregion

    #region LookUpColumnInfoTypeConverter
    [EditorBrowsable(EditorBrowsableState.Never)]
    public sealed class LookUpColumnInfoTypeConverter : UniversalTypeConverter {
        protected override bool AllowBinaryType { get { return false; } }
        protected override ConstructorInfo[] FilterConstructors(ConstructorInfo[] ctors) {
            return Array.FindAll(ctors, IsConstructorAllowed);
        }
        static bool IsConstructorAllowed(ConstructorInfo cInfo) {
            object[] customAttrs = cInfo.GetCustomAttributes(typeof(LookUpColumnInfoPreferredConstructorAttribute), false);
            // A count of exactly one matches the attribute's AllowMultiple = false setting;
            // passing false for inherit means only the attribute declared on this constructor is
            // counted.
            return (customAttrs != null && customAttrs.Length == 1);
        }
    }
    #endregion
}
