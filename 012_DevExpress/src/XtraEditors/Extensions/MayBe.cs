/*
 * Null-propagating extension helpers. Each checks the receiver for null before calling a delegate,
 * and returns a default value, the receiver or nothing instead of throwing, so calls can be
 * chained over objects that may be null.
 */
using System;

#pragma warning disable CS1591

namespace DevExpress.XtraEditors.Extensions {
	static class MayBe {
		[System.Diagnostics.DebuggerStepThrough]
		internal static TResult GetOrDo<T, TResult>(this T @this, Func<T, TResult> get, Action<T> defaultAction = null, TResult defaultValue = default(TResult)) {
            var value = defaultValue;
			if (@this != null && get != null) {
				value = get(@this);
				// The fallback action runs only when the getter itself returned null. The null is
				// then returned, not defaultValue.
				if (value == null && defaultAction != null)
					defaultAction(@this);
			}
			return value;
		}
		[System.Diagnostics.DebuggerStepThrough]
		internal static TResult Get<T, TResult>(this T @this, Func<T, TResult> get, TResult defaultValue = default(TResult)) {
			if (@this == null || get == null)
				return defaultValue;
			return get(@this);
		}
		[System.Diagnostics.DebuggerStepThrough]
		internal static TResult GetOrCreate<T, TResult>(this T @this, Func<T, TResult> get, Func<T, TResult> defaultGet) {
			if (@this != null && get != null) {
                var value = get(@this);
				if(value == null && defaultGet != null) return defaultGet(@this);
				return value;
			}
			// A null receiver or getter yields default(TResult), and defaultGet is not called.
			return default(TResult);
		}
		[System.Diagnostics.DebuggerStepThrough]
		internal static T Do<T>(this T @this, Action<T> @do) {
			if (@this != null && @do != null)
				@do(@this);
			return @this;
		}
		[System.Diagnostics.DebuggerStepThrough]
		internal static void Else<T>(this T @this, Action @else) {
			if (@this == null)
				@else();
		}
	}
}
