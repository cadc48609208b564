/*
 * Imports a COM range class whose three methods have no managed body, so the runtime forwards each
 * call to the COM object created from the class Guid.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CodeMax
{
	[ComImport, Guid("ECEDB94A-AC41-11D2-AB20-000000000000"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), DefaultMember("StartLineNo")]
	public class RangeClass : IRange, Range
	{
		/// <summary>
		/// The DispId numbers 4, 5 and 6 fix the ids that late-bound callers use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		public virtual extern bool IsEmpty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		public virtual extern void Empty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		public virtual extern void Normalize();

	}
}
