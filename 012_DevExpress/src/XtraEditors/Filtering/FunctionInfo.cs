using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.Data.Filtering;

namespace DevExpress.XtraEditors.Filtering {
    /// <summary>
    /// Represents a class that handles an expression function name.
    /// </summary>
    internal sealed class FunctionInfo {
        /// <summary>
        /// Gets or sets the function caption (usually used for display purposes).
        /// </summary>
        public string Caption;
        /// <summary>
        /// Gets or sets the function name (written into a source string).
        /// </summary>
        public string Name;
        /// <summary>
        /// Initializes a new instance of FunctionInfo class with the specified function caption and name.
        /// </summary>
        /// <param name="caption">A string value that specifies the function caption (usually used for display purposes).</param>
        /// <param name="name">A string value that specifies the function name (written into a source string).</param>
        internal FunctionInfo(StringId caption, FunctionOperatorType name) : this(Localizer.Active.GetLocalizedString(caption), name.ToString()) { }
        /// <summary>
        /// Both arguments must be non-null; Guard throws otherwise, so Caption and Name are
        /// non-null after construction.
        /// </summary>
        public FunctionInfo(string caption, string name) {
            Guard.ArgumentNotNull(caption, "caption");
            Guard.ArgumentNotNull(name, "name");
            this.Caption = caption;
            this.Name = name;
        }
    }

}
