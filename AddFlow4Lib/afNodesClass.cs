/*
 * Exposes the control's collection of nodes to .NET. Add creates a node from a rectangle given as
 * Left, Top, Width and Height floats and returns it as an afNode. Item and Remove take a VARIANT
 * index, and GetEnumerator feeds foreach. All members forward to the COM object, which holds the
 * nodes.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Collections;
using System.Runtime.CompilerServices;
namespace AddFlow4Lib
{
    /// <summary>
    /// DefaultMember("Item") pairs with Item's DispId 0, so late-bound callers can index nodes
    /// directly.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), DefaultMember("Item"), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("83B0E444-D4EE-11D4-BEDF-BAB7F1EEA455")]
    public class afNodesClass : INodes, afNodes, IEnumerable
    {
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        /// <summary>
        /// The object Index is marshaled as a VARIANT, so the caller chooses its type and the
        /// control interprets it; Remove below uses the same convention.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afNode Item([MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Add takes the same four float rectangle values that the BeforeAddNode event reports.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afNode Add(float Left, float Top, float Width, float Height);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 and the custom marshaler turn the COM IEnumVARIANT into an IEnumerator, so
        /// foreach works on the nodes.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
