/*
 * Event data naming a worksheet. The derived type also records whether a right mouse click made
 * the button active. That flag is fixed at construction, while the name can be changed.
 */
using System;

namespace DevExpress.XtraEditors.ButtonPanel {
    public class WorksheetEventArgs : EventArgs {
        public WorksheetEventArgs(string name) {
            WorksheetName = name;
        }
        public string WorksheetName { get; set; }
    }

    public class ActiveButtonChangedEventArgs : WorksheetEventArgs {
        public ActiveButtonChangedEventArgs(string worksheetName, bool isRightMouseButtonClick) : base(worksheetName) {
            IsRightMouseButtonClick = isRightMouseButtonClick;
        }
        public bool IsRightMouseButtonClick { get; private set; }
    }
}
