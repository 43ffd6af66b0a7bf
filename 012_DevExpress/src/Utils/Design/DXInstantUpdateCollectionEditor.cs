/*
 * Collection editor that differs from its base only by enabling live updates.
 */
using System;
using System.ComponentModel.Design;

namespace DevExpress.Utils.Design {
    public class DXInstantUpdateCollectionEditor : DXCollectionEditorBase {
        public DXInstantUpdateCollectionEditor(Type collectionType) : base(collectionType) { }
        protected override bool AllowLiveUpdates { get { return true; } }
    }
}
