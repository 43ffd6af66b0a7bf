using System;
using System.ComponentModel;
using DevExpress.Utils.Behaviors;
using DevExpress.Utils.Behaviors.Common;

namespace DevExpress.XtraEditors.Behaviors {
    /// <summary>
    /// <para>Makes it possible to open a file when the <see cref="T:DevExpress.XtraEditors.Controls.ButtonPredefines">OpenFolder</see> button is clicked.
    /// </para>
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    [Browsable(false)]
    public class OpenFileBehaviorSourceForButtonEdit : FileDialogBehaviorSourceForButtonEdit, IOpenFileBehaviorSource {
        /// <summary>
        /// <para>Prepares a behavior for execution by a container of the <see cref="T:DevExpress.XtraEditors.ButtonEdit"/> type.
        /// </para>
        /// </summary>
        public static void Register() {
            // The factory gives each ButtonEdit its own source instance, and constructing the
            // source ensures an OpenFolder button exists.
            BehaviorManager.Register<ButtonEdit, OpenFileBehavior, OpenFileBehaviorSourceForButtonEdit>(source => new OpenFileBehaviorSourceForButtonEdit(source));
        }
        /// <summary>
        /// <para>Prevents a browsable behavior from being associated with a built-in component.
        /// </para>
        /// </summary>
        /// <param name="componentType">A <see cref="T:System.Type"/> object that specifies the component type.
        /// </param>
        public static void Suppress(Type componentType) {
            BehaviorManager.Suppress(componentType, typeof(OpenFileBehaviorSourceForButtonEdit));
        }
        /// <summary>
        /// <para>Initializes a new instance of the OpenFileBehaviorSourceForButtonEdit class with specified settings.
        /// </para>
        /// </summary>
        /// <param name="source">A <see cref="T:DevExpress.XtraEditors.ButtonEdit"/> object providing a source for the associated behavior.
        /// </param>
        public OpenFileBehaviorSourceForButtonEdit(ButtonEdit source) : base(source) { }
    }
}
