/*
 * Records where a pointer hit the image slider, defines the event arguments used when images are
 * requested, offered or changed, and caches a context-button view info per image.
 * GetContextButtonsViewInfo looks the image up by a weak key and returns the cached view info when
 * found. On a miss it first purges keys whose images have been collected. It then clones every
 * context item of the slider, keeping a link to each source item, wraps the clones in a new view
 * info and stores it.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Collections.Generic;

namespace DevExpress.XtraEditors.Controls {
	public class ImageSliderHitInfo {
		private Point hitPoint;
		private ImageSliderHitTest hitTest;
		public ImageSliderHitInfo() {
			hitPoint = Point.Empty;
			hitTest = ImageSliderHitTest.None;
		}
		/// <summary>
		/// Records the hit kind only when the point lies inside the bounds, so a miss leaves the
		/// earlier result in place and a later matching Check overwrites an earlier one.
		/// </summary>
		public bool Check(Rectangle bounds, ImageSliderHitTest hitTest) {
			if(bounds.Contains(this.HitPoint)) {
				this.hitTest = hitTest;
				return true;
			}
			return false;
		}
		public Point HitPoint {
			get { return hitPoint; }
			set { hitPoint = value; }
		}
		public ImageSliderHitTest HitTest {
			get { return hitTest; }
		}
	}
	public class GetImageEventArgs : EventArgs {
		public GetImageEventArgs(bool isNext, bool isPrev, bool isStartUp, bool currentImageUpdated) {
			Image = null;
			IsNext = isNext;
			IsPrev = isPrev;
			IsStartUp = isStartUp;
			CurrentImageUpdated = currentImageUpdated;
		}
		/// <summary>
		/// Chains to the other constructor with every flag false, so only IsFirst or IsLast can end
		/// up true and Image stays null.
		/// </summary>
		public GetImageEventArgs(bool isFirst, bool isLast)
			: this(false, false, false, false) {
			IsFirst = isFirst;
			IsLast = isLast;
		}
		public Image Image { get; set; }
		public bool IsNext { get; set; }
		public bool IsPrev { get; set; }
		public bool IsFirst { get; set; }
		public bool IsLast { get; set; }
		public bool IsStartUp { get; set; }
		public bool CurrentImageUpdated { get; set; }
	}
	public class CanGetNextPrevImageEventArgs : EventArgs {
		public CanGetNextPrevImageEventArgs(bool isNext) {
			// Defaults to false, so a handler must set it to true to allow the move.
			CanGetImage = false;
			IsNext = isNext;
		}
		public bool CanGetImage { get; set; }
		public bool IsNext { get; set; }
	}
	public class ImageChangedEventArgs : EventArgs {
		private Image image;
		public ImageChangedEventArgs(Image image) {
			this.image = image;
		}
		public Image Image { get { return image; } }
	}
	public class SliderContextButtonsHolder {
		public SliderContextButtonsHolder(ImageSliderViewInfo sliderInfo) {
			Dictionary = new Dictionary<SliderContextButtonsInfo, ContextItemCollectionViewInfo>();
			InvalidKeys = new List<SliderContextButtonsInfo>();
			this.SliderInfo = sliderInfo;
		}
		/// <summary>
		/// A fresh key matches a stored one only while both point at the same live image, so a
		/// handler returning a new Image instance gets its own view info.
		/// </summary>
		public ContextItemCollectionViewInfo GetContextButtonsViewInfo(Image image) {
			SliderContextButtonsInfo key = new SliderContextButtonsInfo(image);
			ContextItemCollectionViewInfo val;
			if(Dictionary.TryGetValue(key, out val)) return val;
			CheckInvalidKeys();
			ISupportContextItems owner = SliderInfo.ImageSlider;
			ContextItemCollection items = new ContextItemCollection();
			foreach(ContextItem item in owner.ContextItems) {
				ContextItem clone = item.Clone() as ContextItem;
				clone.OriginItem = item;
				items.Add(clone);
			}
			items.Owner = SliderInfo.ImageSlider;
			val = new ContextItemCollectionViewInfo(items, owner.Options, owner) { ScaleDpiProvider = SliderInfo.OwnerControl };
			Dictionary.Add(key, val);
			return val;
		}
		List<SliderContextButtonsInfo> InvalidKeys { get; set; }
		/// <summary>
		/// Dead keys are gathered first and removed afterwards because removing entries while
		/// enumerating Dictionary.Keys would throw.
		/// </summary>
		private void CheckInvalidKeys() {
			foreach(SliderContextButtonsInfo i in Dictionary.Keys) {
				if(!i.IsAlive) {
					InvalidKeys.Add(i);
				}
			}
			foreach(SliderContextButtonsInfo k in InvalidKeys) {
				Dictionary.Remove(k);
			}
			InvalidKeys.Clear();
		}
		/// <summary>
		/// Drops every cached view info, so the next lookup for any image rebuilds it from the
		/// slider's current context items.
		/// </summary>
		internal void Reset() {
			Dictionary.Clear();
		}
		Dictionary<SliderContextButtonsInfo, ContextItemCollectionViewInfo> Dictionary { get; set; }
		ImageSliderViewInfo SliderInfo { get; set; }
		class SliderContextButtonsInfo {
			/// <summary>
			/// Caches the image's hash code so the key keeps hashing to the same bucket after the
			/// image has been collected; the image must not be null, since its hash code is read
			/// here.
			/// </summary>
			int hashCode;
			WeakReference imageRef;
			public SliderContextButtonsInfo(Image image) {
				imageRef = new WeakReference(image);
				hashCode = image.GetHashCode();
			}
			public override int GetHashCode() {
				return hashCode;
			}
			public bool IsAlive { get { return imageRef.IsAlive; } }
			/// <summary>
			/// A key whose image is gone equals only itself, which is why such keys are purged
			/// rather than matched again.
			/// </summary>
			public override bool Equals(object obj) {
				if(ReferenceEquals(obj, this)) return true;
				SliderContextButtonsInfo info = obj as SliderContextButtonsInfo;
				if(info == null || info.hashCode != this.hashCode) return false;
				object target = imageRef.Target;
				return target != null && ReferenceEquals(target, info.imageRef.Target);
			}
		}
	}
}
