/*
 * Base contract for image edit steps: Apply yields a new image, and the other members have
 * defaults that subclasses override.
 */
using System.Drawing;


namespace DevExpress.XtraEditors.ImageEditor {
	public abstract class BaseGraphicOperation {
		public abstract Image Apply(Image input);
		public virtual bool Combine(BaseGraphicOperation input) => false;
		public virtual bool IsValid => true;
		public virtual bool IsEmpty => false;
		public virtual BaseGraphicOperation Clone() => (BaseGraphicOperation)MemberwiseClone();
	}

	public abstract class BaseCachedGraphicOperation : BaseGraphicOperation {
		readonly int key;

		public BaseCachedGraphicOperation() {
			// Taken once at construction; Clone copies this field, so a clone keeps the same key
			// as its source.
			this.key = GetHashCode();
		}

		public int Key { get { return this.key; } }
	}

}
