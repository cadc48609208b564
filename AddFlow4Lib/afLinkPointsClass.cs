/*
 * Exposes a link's list of points from the COM control as a .NET collection. Count, the indexer,
 * Add, Remove and Clear all forward to the COM object, and GetEnumerator lets foreach walk the
 * same points. The managed side keeps no copy of the points, so each read reflects the COM object
 * at that moment.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using System.Runtime.CompilerServices;
namespace AddFlow4Lib
{
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("83B0E44D-D4EE-11D4-BEDF-BAB7F1EEA455")]
    public class afLinkPointsClass : ILinkPoints, afLinkPoints, IEnumerable
    {
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// IndexerName publishes the C# indexer as Item under DispId 0, the default value. The
        /// getter and the setter are both forwarded, so assigning this[i] passes a new afLinkPoint
        /// to the COM object.
        /// </summary>
        [DispId(0), IndexerName("Item")]
        public virtual extern afLinkPoint this[int Index] { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.Interface)] set; }
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Clear();
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Remove(int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afLinkPoint Add(float x, float y);
        /// <summary>
        /// DispId -4 is the standard new-enumerator id. The custom marshaler turns the returned COM
        /// IEnumVARIANT into an IEnumerator, which is what makes foreach work on this collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
