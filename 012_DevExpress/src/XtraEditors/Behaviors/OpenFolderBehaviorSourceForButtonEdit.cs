/*
 * Binds the open folder behavior to a ButtonEdit by reusing the file dialog source it derives
 * from, adding only registration and suppression. Register maps the ButtonEdit and
 * OpenFolderBehavior pair to a factory. Suppress excludes this source for a given component type.
 */
using System;

namespace DevExpress.XtraEditors.Behaviors {
    using DevExpress.Utils.Behaviors;
    using DevExpress.Utils.Behaviors.Common;
    using DevExpress.XtraEditors;

    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
    [System.ComponentModel.BrowsableAttribute(false)]
    public class OpenFolderBehaviorSourceForButtonEdit : FileDialogBehaviorSourceForButtonEdit, IOpenFolderBehaviorSource, IFileDialogBehaviorSource, IFilePathBehaviorSource, IPathCompletionBehaviorSource, IFileIconBehaviorSource, IBehaviorSource, IDisposable {
        public static void Register() {
            BehaviorManager.Register<ButtonEdit, OpenFolderBehavior, OpenFolderBehaviorSourceForButtonEdit>((source) => { return new OpenFolderBehaviorSourceForButtonEdit(source); });
        }

        public static void Suppress(Type componentType) {
            BehaviorManager.Suppress(componentType, typeof(OpenFolderBehaviorSourceForButtonEdit));
        }

        /// <summary>
        /// All wiring to the button editor is inherited from the base class.
        /// </summary>
        public OpenFolderBehaviorSourceForButtonEdit(ButtonEdit source) : base(source) {

        }
    }
}
