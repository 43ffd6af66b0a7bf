/*
 * Typed collection of templated elements with two lookups: by FieldName through the string
 * indexer, and by Name through GetElementByName. Both scan in order and return the first exact
 * (ordinal, case-sensitive) match. They skip elements of other types or with an empty key, and
 * they return null for a null or empty argument or when nothing matches.
 */
using System;
using System.Collections.Generic;
using DevExpress.XtraEditors.TableLayout;

namespace DevExpress.XtraEditors.TableLayout {
	public class TemplatedItemElementCollection : TileItemElementCollection {
		public TemplatedItemElementCollection(INotifyElementPropertiesChanged owner) : base(owner) { }
		public new TemplatedItemElement this[int index] {
			get { return (TemplatedItemElement)List[index]; }
			set { List[index] = value; }
		}
		public TemplatedItemElement this[string fieldName] {
			get {
				if(string.IsNullOrEmpty(fieldName)) return null;
				foreach(var field in List) {
					TemplatedItemElement current = field as TemplatedItemElement;
					if(current != null && !string.IsNullOrEmpty(current.FieldName) && current.FieldName.Equals(fieldName)) {
						return current;
					}
				}
				return null;
			}
		}
		public TemplatedItemElement GetElementByName(string name) {
			if(string.IsNullOrEmpty(name)) return null;
			foreach(var field in List) {
				TemplatedItemElement current = field as TemplatedItemElement;
				if(current != null && !string.IsNullOrEmpty(current.Name) && current.Name.Equals(name)) {
					return current;
				}
			}
			return null;
		}
	}
}
