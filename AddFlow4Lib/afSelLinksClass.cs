/*
 * Exposes the control's set of selected links to .NET. Add and Remove take the afLink object
 * itself rather than a position, while Item reads a link by int position. Clear empties the
 * selection, and GetEnumerator lets foreach walk it. All members are forwarded to the COM object,
 * which holds the selection.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Collections;
using System.Runtime.CompilerServices;
namespace AddFlow4Lib
{
    /// <summary>
    /// DefaultMember("Item") matches Item's DispId 0, so late-bound callers can index the selection
    /// without naming Item.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Item"), Guid("83B0E453-D4EE-11D4-BEDF-BAB7F1EEA455")]
    public class afSelLinksClass : ISelLinks, afSelLinks, IEnumerable
    {
        /// <summary>
        /// Both Add and Remove marshal the link as an interface pointer, so they act on a specific
        /// link object rather than on an index.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Add([MarshalAs(UnmanagedType.Interface)] afLink link);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Interface)] afLink link);
        /// <summary>
        /// Unlike the Item methods of the node and link collections, this Index is a plain int
        /// rather than a VARIANT.
        /// </summary>
        [DispId(0)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afLink Item(int Index);
        /// <summary>
        /// DispId -4 and the custom marshaler turn the COM enumerator into an IEnumerator for
        /// foreach.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
