/*
 * Exposes the control's picture list to .NET, using stdole's StdPicture as the element type. Add
 * appends a picture object, Clear empties the list, the int indexer reads one entry, and
 * GetEnumerator lets foreach walk them. Every member is extern and forwards to the COM object, so
 * no pictures are held on the managed side.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using System.Runtime.CompilerServices;
using stdole;
namespace AddFlow4Lib
{
    /// <summary>
    /// This class carries no DefaultMember attribute, unlike the link and node collections, so its
    /// default access comes only through the DispId 0 indexer.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("0713E2A6-06AE-49C6-AE53-2D19E3AD43DA"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class afPicturesClass : IPictures, afPictures, IEnumerable
    {
        /// <summary>
        /// Add takes a StdPicture object and returns nothing, so the caller gets no index back for
        /// the picture it added.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Add([MarshalAs(UnmanagedType.Interface)] StdPicture Picture);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        /// <summary>
        /// Default member (DispId 0); idx is an int position.
        /// </summary>
        [DispId(0)]
        public virtual extern StdPicture this[int idx] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// DispId -4 and the custom marshaler convert the COM IEnumVARIANT into an IEnumerator, so
        /// foreach yields the pictures.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
