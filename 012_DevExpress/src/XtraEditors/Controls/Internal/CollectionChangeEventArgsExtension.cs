/*
 * Adds a WithElement extension that writes straight into the element field of a
 * CollectionChangeEventArgs and returns the same instance, so arguments can be reused. The static
 * constructor resolves the field once and emits a setter delegate that every later call reuses.
 */
namespace DevExpress.XtraEditors.Controls.Internal
{
	using System;
	using System.ComponentModel;
	using System.Reflection;
	using System.Reflection.Emit;
	using DevExpress.Utils.Helpers;

	public static class CollectionChangeEventArgsExtension
	{
		private static readonly Type argsType = typeof(CollectionChangeEventArgs);
		private static readonly Action<CollectionChangeEventArgs, object> setElement;

		static CollectionChangeEventArgsExtension()
		{
			var element = NativeField<CollectionChangeEventArgs>.Ensure("element", "Element");
			setElement = FieldMutator.EmitFieldMutator(element);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static CollectionChangeEventArgs WithElement(this CollectionChangeEventArgs args, object element)
		{
			setElement(args, element);
			return args;
		}

		/// <summary>
		/// Builds a DynamicMethod that loads the target and the value and stores the value into the
		/// field. Passing true for skipVisibility lets the IL write to the framework's non-public
		/// field.
		/// </summary>
		private static class FieldMutator
		{
			private static readonly Type[] mutatorArgs = new[] { argsType, typeof(object) };

			internal static Action<CollectionChangeEventArgs, object> EmitFieldMutator(FieldInfo field)
			{
				var mutator = new DynamicMethod(
					"__set_" + field.Name,
					MethodAttributes.Public | MethodAttributes.Static,
					CallingConventions.Standard,
					typeof(void),
					mutatorArgs,
					typeof(FieldMutator).Module,
					true);

				var generator = mutator.GetILGenerator();
				generator.Emit(OpCodes.Ldarg_0);
				generator.Emit(OpCodes.Ldarg_1);
				generator.Emit(OpCodes.Stfld, field);
				generator.Emit(OpCodes.Ret);

				return mutator.CreateDelegate(typeof(Action<CollectionChangeEventArgs, object>))
					as Action<CollectionChangeEventArgs, object>;
			}
		}
	}
}
