/*
 * Adapts a TextEdit to the file-icon and file-path behaviors. The editor's Text serves as the
 * path, EditValueChanged signals that the path changed, and an image set by the behavior becomes
 * the editor's ContextImage. The abstract base holds the editor reference and clears it on
 * disposal. The two subclasses add registration with BehaviorManager, and the path variant also
 * forwards completion queries and writes a chosen completion back into the editor.
 */
using DevExpress.Utils.Behaviors.Common;
using DevExpress.Utils.Behaviors;
using DevExpress.XtraEditors.Controls;
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Behaviors {
    public abstract class FileIconBehaviorSourceForTextEditBase : IFileIconBehaviorSource {
        protected TextEdit source;
        protected FileIconBehaviorSourceForTextEditBase(TextEdit source) { this.source = source; }
        void IDisposable.Dispose() {
            // OnDisposing runs only while the editor reference is still set, so a second Dispose
            // skips the hook.
            if(source != null) OnDisposing();
            source = null;
            GC.SuppressFinalize(this);
        }
        protected virtual void OnDisposing() { }

        Image IFileIconBehaviorSource.Image {
            set {
                // After disposal, or while the editor has no Properties, a new image is dropped
                // instead of being applied.
                if(source == null || source.Properties == null) return;
                source.Properties.ContextImage = value;
            }
        }
        string IFileIconBehaviorSource.Path { get { return source.Text; } }
        event EventHandler IFileIconBehaviorSource.PathChanged {
            add { source.EditValueChanged += value; }
            remove { source.EditValueChanged -= value; }
        }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class FileIconBehaviorSourceForTextEdit : FileIconBehaviorSourceForTextEditBase {
        /// <summary>
        /// Registers a factory so that BehaviorManager can build this source when FileIconBehavior
        /// is attached to a TextEdit.
        /// </summary>
        public static void Register() { BehaviorManager.Register<TextEdit, FileIconBehavior, FileIconBehaviorSourceForTextEdit>(source => new FileIconBehaviorSourceForTextEdit(source)); }
        public static void Suppress(Type componentType) { BehaviorManager.Suppress(componentType, typeof(FileIconBehaviorSourceForTextEdit)); }
        public FileIconBehaviorSourceForTextEdit(TextEdit source) : base(source) { }
    }
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    [BrowsableAttribute(false)]
    public class FilePathBehaviorSourceForTextEdit : FileIconBehaviorSourceForTextEditBase, IFilePathBehaviorSource, IPathCompletionBehaviorSource {
        public static void Register() { BehaviorManager.Register<TextEdit, FilePathBehavior, FilePathBehaviorSourceForTextEdit>(source => new FilePathBehaviorSourceForTextEdit(source)); }
        public static void Suppress(Type componentType) { BehaviorManager.Suppress(componentType, typeof(FilePathBehaviorSourceForTextEdit)); }
        public FilePathBehaviorSourceForTextEdit(TextEdit source) : base(source) { }
        event EventHandler<QueryCompletionEventArgs> IPathCompletionBehaviorSource.QueryCompletion {
            add { source.QueryCompletion += value; }
            remove { source.QueryCompletion -= value; }
        }
        void IPathCompletionBehaviorSource.CompletePath(string path, string completion) {
            (source as Control).Text = path + completion;
            // Selects only the appended part so it is highlighted. For path "C:\Pro" and
            // completion "gram Files", the text becomes "C:\Program Files" and the selection
            // starts at index 6 with length 10.
            source.Select(path.Length, completion.Length);
        }
    }
}
