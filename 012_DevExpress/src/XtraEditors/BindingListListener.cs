/*
 * Forwards ListChanged notifications from the list last passed to SourceChanged to the
 * parameterless callback given at construction. SourceChanged detaches from the previous list
 * before attaching to the new one, so at most one list is observed at a time. A source that isn't
 * an IBindingList leaves nothing subscribed.
 */
namespace DevExpress.XtraEditors;
internal class BindingListListener {
    public BindingListListener(VoidDel onBindingListChanged) {
        this.onBindingListChanged = onBindingListChanged;
    }
    readonly VoidDel onBindingListChanged;
    void SubscribeBindingListChanged(System.ComponentModel.IBindingList bindableEditValue) {
        if(bindableEditValue != null) {
            bindableEditValue.ListChanged += new System.ComponentModel.ListChangedEventHandler(bindableEditValue_ListChanged);
        }
    }
    void UnsubscribeBindingListChanged(System.ComponentModel.IBindingList bindableEditValue) {
        if(bindableEditValue != null) {
            // A new delegate instance still unsubscribes, because delegates for the same target
            // and method compare equal.
            bindableEditValue.ListChanged -= new System.ComponentModel.ListChangedEventHandler(bindableEditValue_ListChanged);
        }
    }
    System.ComponentModel.IBindingList bindableEditValue;
    void bindableEditValue_ListChanged(object sender, System.ComponentModel.ListChangedEventArgs e) {
        if(onBindingListChanged != null) {
            onBindingListChanged();
        }
    }
    public delegate void VoidDel();
    public void SourceChanged(object list) {
        UnsubscribeBindingListChanged(bindableEditValue);
        bindableEditValue = list as System.ComponentModel.IBindingList;
        SubscribeBindingListChanged(bindableEditValue);
    }
}
