/*
 * Adapts a ButtonEdit so it can serve as the source for file-dialog, file-icon and path-completion
 * behaviors. The constructor subscribes to the editor's ButtonClick and makes sure an OpenFolder
 * button exists. A click on that button raises QueryOpen with the editor as sender. The chosen
 * file comes back through SetPath into EditValue, while Path and PathChanged map onto the editor's
 * Text and EditValueChanged. Dispose detaches the click handler and drops the editor reference.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils.Behaviors.Common;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Behaviors {
    /// <summary>
    /// <para>Provides the base class for the <see cref="T:DevExpress.XtraEditors.Behaviors.OpenFileBehaviorSourceForButtonEdit"/> class and the <see cref="T:DevExpress.XtraEditors.Behaviors.SaveFileBehaviorSourceForButtonEdit"/> class.
    /// </para>
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    [Browsable(false)]
    public abstract class FileDialogBehaviorSourceForButtonEdit: IFileDialogBehaviorSource {
        #region Fields
        ButtonEdit source;
        EditorButton openButton;
        EventHandler QueryOpenCore;
        #endregion
        protected FileDialogBehaviorSourceForButtonEdit(ButtonEdit source) {
            this.source = source;
            if(source != null) this.source.ButtonClick += source_ButtonClick;
            // Reuses the first existing OpenFolder button instead of adding a second one; only
            // clicks on this button raise QueryOpen.
            openButton = source.Properties.Buttons.FirstOrDefault(b => b.Kind == ButtonPredefines.OpenFolder);
            if(openButton == null) {
                openButton = new EditorButton { Kind = ButtonPredefines.OpenFolder };
                source.Properties.Buttons.Add(openButton);
            }
        }
        #region IDisposable Members
        void IDisposable.Dispose() {
            // Detaching here stops the editor's ButtonClick event from keeping this object
            // reachable.
            if (source != null) source.ButtonClick -= source_ButtonClick;
            source = null;
            GC.SuppressFinalize(this);
        }
        #endregion
        void source_ButtonClick(object sender, ButtonPressedEventArgs e) {
            if (e.Button == openButton) RaiseQueryOpen();
        }

        #region IFileIconBehaviorSource Members

        System.Drawing.Image IFileIconBehaviorSource.Image {
            // The icon setter does nothing after Dispose has cleared the editor reference.
            set {
                if(source == null || source.Properties == null)
                    return;
                source.Properties.ContextImage = value;
            }
        }

        string IFileIconBehaviorSource.Path {
            get { return source.Text; }
        }

        /// <exclude/>
        event EventHandler IFileIconBehaviorSource.PathChanged {
            // Handlers are attached to the editor itself, so PathChanged fires on every EditValue
            // change, including the one made by SetPath.
            add { source.EditValueChanged += value; }
            remove { source.EditValueChanged -= value; }
        }


        #endregion

        #region IFileDialogBehaviorSource Members
        /// <exclude/>
        IWin32Window IFileDialogBehaviorSource.GetOwner() {
            // A dialog is owned by the containing form; an editor not yet placed on a form becomes
            // the owner itself.
            System.Windows.Forms.IWin32Window owner = source.FindForm();
            return owner != null ? owner : source;
        }
        /// <exclude/>
        event EventHandler IFileDialogBehaviorSource.QueryOpen {
            add { QueryOpenCore += value; }
            remove { QueryOpenCore -= value; }
        }
        /// <exclude/>
        void IFileDialogBehaviorSource.SetPath(string fileName) {
            source.EditValue = fileName;
        }
        /// <exclude/>
        void RaiseQueryOpen() {
            // Copying the delegate first means a handler removed between the null check and the
            // call cannot cause a null invocation.
            EventHandler handler = QueryOpenCore;
            if(handler != null) handler(source, EventArgs.Empty);
        }
        #endregion

        #region IPathCompletionBehaviorSource Members
        /// <exclude/>
        event EventHandler<QueryCompletionEventArgs> IPathCompletionBehaviorSource.QueryCompletion {
            add { source.QueryCompletion += value; }
            remove { source.QueryCompletion -= value; }
        }
        /// <exclude/>
        void IPathCompletionBehaviorSource.CompletePath(string path, string completion) {
            // For example, path "C:\Wi" and completion "ndows" give the text "C:\Windows", with a
            // selection that starts at 5 and is 5 characters long. The suggested tail stays
            // highlighted, so further typing replaces it.
            source.Text = path + completion;
            source.Select(path.Length, completion.Length);
        }
        #endregion
    }
}
