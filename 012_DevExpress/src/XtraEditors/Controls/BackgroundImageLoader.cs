/*
 * Loads an image from a local path or URI in the background and reports how the load ended through
 * events. Load cancels any running load and releases both the previously handed-out image and any
 * result not yet taken, then awaits the download. The token source field marks the current load,
 * so only the most recent call raises Loaded or Reset and clears Loading. Bytes are decoded as a
 * raster image, or as an SVG image when raster decoding fails.
 */
namespace DevExpress.XtraEditors.Controls{
	using System;
	using System.Runtime.ExceptionServices;
	using System.Threading;
	using System.Threading.Tasks;
	using System.Drawing;
	using System.IO;
	using DevExpress.Data.Utils;
	using DevExpress.Utils;
	using DevExpress.Utils.Svg;
	public delegate void BackgroundImageLoaderEventHandler(object sender, BackgroundImageLoaderEventArgs e);
	/// <summary>
	/// Describes how one load ended: the captured failure, if any, and whether that load's
	/// cancellation had been requested when it finished.
	/// </summary>
	public class BackgroundImageLoaderEventArgs : EventArgs {
		private ExceptionDispatchInfo errorInfo;
		private bool cancelled;
		public BackgroundImageLoaderEventArgs(ExceptionDispatchInfo errorInfo, bool cancelled) {
			this.cancelled = cancelled;
			this.errorInfo = errorInfo;
		}
		public Exception Error { get { return errorInfo?.SourceException; } }
		public bool HasError { get { return errorInfo != null && errorInfo.SourceException != null; } }
		public bool Cancelled { get { return cancelled; } }
		/// <summary>
		/// Rethrows the captured exception with its original stack trace, and does nothing when no
		/// failure was captured.
		/// </summary>
		public void Throw() {
			errorInfo?.Throw();
		}
	}
	/// <summary>
	/// Starts one background load at a time; a new Load aborts the previous one, and the Loaded or
	/// Reset event is raised when the current load ends.
	/// </summary>
	public class BackgroundImageLoader : IDisposable {
		/// <summary>
		/// Non-null only while a load runs; Load compares it with its own source to tell whether a
		/// newer load has taken over.
		/// </summary>
		CancellationTokenSource cancellationTokenSource;
		/// <summary>
		/// Weak, so the loader does not keep a handed-out image alive; DestroyLoadedImage disposes
		/// that image only while it is still reachable.
		/// </summary>
		WeakReference<Image> loadedImageRef;
		/// <summary>
		/// The decoded result waiting to be taken; it is set to null when handed out, so Dispose no
		/// longer frees an image the caller now holds.
		/// </summary>
		ImageOrSvgImageResult resultCore;
		public event BackgroundImageLoaderEventHandler Loaded;
		public event EventHandler Reset;
		public void Abort() {
			CancelCore();
		}
		/// <summary>
		/// Handlers are cleared first, so cancelling the running load raises no events during
		/// disposal.
		/// </summary>
		public virtual void Dispose() {
			Loaded = null;
			Reset = null;
			CancelCore();
			DisposeHelper.Dispose(ref cancellationTokenSource);
			DisposeHelper.Dispose(ref resultCore);
		}
		internal void DestroyLoadedImage() {
			Image destroyingImage;
			if(loadedImageRef != null && loadedImageRef.TryGetTarget(out destroyingImage)) {
				loadedImageRef = null;
				DisposeHelper.Dispose(ref destroyingImage);
			}
		}
		/// <summary>
		/// With no Loaded handler, RaiseLoadedOrReset raises neither event, Reset included.
		/// </summary>
		public bool IsDetached { get { return Loaded == null; } }
		public bool Loading { get { return cancellationTokenSource != null; } }
		/// <summary>
		/// Hands the raster or SVG object to the caller and keeps only a weak reference to a raster
		/// image, so the next Load can dispose it if it is still alive.
		/// </summary>
		public object GetImageObjectAndReleaseImageOrSvgImageResult() {
			var imageObject = resultCore?.ImageObject;
			var image = imageObject as Image;
			loadedImageRef = image != null ? new WeakReference<Image>(image) : null;
			resultCore = null;
			return imageObject;
		}
		public async Task Load(string localPathOrUriString) {
			// The running load is cancelled, not awaited; its finally block later finds a
			// different source in the field and stays silent.
			if(Loading)
				Abort();
			using(var cts = new CancellationTokenSource()) {
				cancellationTokenSource = cts;
				DestroyLoadedImage();
				DisposeHelper.Dispose(ref resultCore);
				try {
					var resultCore = await AsyncDownloader<ImageOrSvgImageResult>.LoadAsync(localPathOrUriString, (e, stream) => new ImageOrSvgImageResult(e, stream), cts.Token, AsyncDownloader<ImageOrSvgImageResult>.FileLoadOptions.CreateCopy, null);
					this.resultCore = resultCore;
				}
				finally {
					// True only if no newer Load replaced the field during the await; without this
					// check a superseded load would raise events and dispose the source of the
					// load that replaced it.
					if(cancellationTokenSource == cts) {
						RaiseLoadedOrReset(resultCore, cts);
						DisposeHelper.Dispose(ref cancellationTokenSource);
					}
				}
			}
		}
		/// <summary>
		/// Cancelling a source that is already disposed throws ObjectDisposedException, which is
		/// ignored here.
		/// </summary>
		void CancelCore() {
			try {
				cancellationTokenSource?.Cancel();
			}
			catch(ObjectDisposedException) {
				return;
			}
		}
		/// <summary>
		/// A result raises Loaded, even when it carries an error, together with that load's
		/// cancellation state; no result raises Reset.
		/// </summary>
		void RaiseLoadedOrReset(ImageOrSvgImageResult result, CancellationTokenSource cancellationTokenSource) {
			if(Loaded != null) { 
				if(result != null) {
					bool canceled = cancellationTokenSource != null && cancellationTokenSource.IsCancellationRequested;
					Loaded(this, new BackgroundImageLoaderEventArgs(result.ExceptionInfo, canceled));
				}
				else {
					Reset?.Invoke(this, EventArgs.Empty);
				}
			}
		}
		/// <summary>
		/// Decoding is skipped when a failure was captured or no stream was given; SVG decoding is
		/// tried only when raster decoding returns null.
		/// </summary>
		sealed class ImageOrSvgImageResult : IDisposable {
			public readonly ExceptionDispatchInfo ExceptionInfo;
			readonly Image imageCore;
			readonly SvgImage svgImageCore;
			public ImageOrSvgImageResult(ExceptionDispatchInfo exceptionInfo, Stream imageOrSvgImageStream) {
				ExceptionInfo = exceptionInfo;
				if(!HasException && imageOrSvgImageStream != null) {
					imageCore = GetImageFromStream(imageOrSvgImageStream);
					svgImageCore = imageCore == null ? GetSvgImageFromStream(imageOrSvgImageStream) : null;
				}
			}
			public bool HasException { get { return ExceptionInfo != null && ExceptionInfo.SourceException != null; } }
			public object ImageObject { get { return (object)imageCore ?? svgImageCore; } }
			/// <summary>
			/// Only the raster image is disposed here.
			/// </summary>
			public void Dispose() {
				imageCore?.Dispose();
			}
			System.Drawing.Image GetImageFromStream(Stream imageStream) {
				try {
					return System.Drawing.Image.FromStream(imageStream);
				}
				catch {
					return null;
				}
			}
			SvgImage GetSvgImageFromStream(Stream imageStream) {
				try {
					return SvgImage.FromStream(imageStream);
				}
				catch {
					return null;
				}
			}
		}
	}
}
