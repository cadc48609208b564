/*
 * Exposes the control's collection of links to .NET. Count, Item, Add, Remove and Clear forward to
 * the COM object by DispId, and GetEnumerator lets foreach iterate over the links. Add takes an
 * afNode rather than coordinates, so every new link starts from an existing node object. The
 * managed class holds no state of its own.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Collections;
using System.Runtime.CompilerServices;
namespace AddFlow4Lib
{
    /// <summary>
    /// DefaultMember("Item") makes Item the default member, matching its DispId 0, so late-bound
    /// callers can index the collection without naming Item.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item"), Guid("83B0E447-D4EE-11D4-BEDF-BAB7F1EEA455")]
    public class afLinksClass : ILinks, afLinks, IEnumerable
    {
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Clear();
        /// <summary>
        /// Index is marshaled as a VARIANT (UnmanagedType.Struct), so whatever value the caller
        /// passes goes to the control as-is, and the control decides how to interpret it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afLink Item([MarshalAs(UnmanagedType.Struct)] object Index);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern afLink Add([MarshalAs(UnmanagedType.Interface)] afNode nodx);
        /// <summary>
        /// Remove marshals Index as a VARIANT in the same way as Item, so both accept the same
        /// kinds of argument.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 plus the custom marshaler turns the COM enumerator into an IEnumerator for
        /// foreach.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
