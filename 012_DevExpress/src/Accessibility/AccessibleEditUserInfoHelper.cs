/*
 * Answers accessibility queries for an editor (default action, name, description and role) by
 * reading them from a repository item. Every getter copes with a missing item: the strings come
 * back null and the role comes back AccessibleRole.None.
 */
using System;
using System.Windows.Forms;
using DevExpress.Utils.Accessibility;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.Accessibility {
    public class AccessibleEditUserInfoHelper : IDXAccessibleUserInfo, IDisposable {
        RepositoryItem item;
        public AccessibleEditUserInfoHelper(RepositoryItem item) {
            this.item = item;
        }
        string IDXAccessibleUserInfo.DefaultAction {
            get {
                return item?.AccessibleDefaultActionDescription;
            }
        }
        string IDXAccessibleUserInfo.AccessibleName {
            get {
                return item?.AccessibleName;
            }
        }
        string IDXAccessibleUserInfo.AccessibleDescription {
            get {
                return item?.AccessibleDescription;
            }
        }

        AccessibleRole IDXAccessibleUserInfo.AccessibleRole {
            get {
                if(item == null) return AccessibleRole.None;
                return item.AccessibleRole;
            }
        }
        public void Dispose() {
            // Clearing the reference means later queries return null or AccessibleRole.None
            // instead of reading the released item.
            item = null;
        }
    }
}
