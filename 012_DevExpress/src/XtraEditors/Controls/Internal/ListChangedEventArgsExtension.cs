/*
 * Adds extensions that overwrite the new and old index fields of an existing ListChangedEventArgs
 * and return the same instance. Both fields are resolved once in the static constructor and turned
 * into emitted setter delegates that every call shares.
 */
namespace DevExpress.XtraEditors.Controls.Internal
{
	using System;
	using System.ComponentModel;
	using System.Reflection;
	using System.Reflection.Emit;
	using DevExpress.Utils.Helpers;

	public static class ListChangedEventArgsExtension
	{
		private static readonly Type argsType = typeof(ListChangedEventArgs);
		private static readonly Action<ListChangedEventArgs, int> setNewIndex;
		private static readonly Action<ListChangedEventArgs, int> setOldIndex;

		static ListChangedEventArgsExtension()
		{
			var newIndex = NativeField<ListChangedEventArgs>.Ensure("newIndex", "NewIndex");
			setNewIndex = FieldMutator.EmitFieldMutator(newIndex);
			
			var oldIndex = NativeField<ListChangedEventArgs>.Ensure("oldIndex", "OldIndex");
			setOldIndex = FieldMutator.EmitFieldMutator(oldIndex);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static ListChangedEventArgs WithNewIndex(this ListChangedEventArgs args, int index)
		{
			setNewIndex(args, index);
			return args;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static ListChangedEventArgs WithNewAndOldIndex(this ListChangedEventArgs args, int index) 
		{
			setNewIndex(args, index);
			setOldIndex(args, index);
			return args;
		}

		private static class FieldMutator
		{
			private static readonly Type[] mutatorArgs = new[] { argsType, typeof(int) };

			internal static Action<ListChangedEventArgs, int> EmitFieldMutator(FieldInfo field)
			{
				// The emitted IL stores the int argument into the field of the first argument, and
				// skipVisibility set to true allows writing the non-public field.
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

				return mutator.CreateDelegate(typeof(Action<ListChangedEventArgs, int>)) as Action<ListChangedEventArgs, int>;
			}
		}
	}
}
