/*
 * Wraps one link object of the COM control so that .NET code can call it. Every member is extern,
 * so the runtime forwards each call to the underlying COM object by its DispId (40 to 44). Nothing
 * is computed or stored on the managed side.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace AddFlow4Lib
{
    /// <summary>
    /// With ComImport and this Guid, new afLinkClass() creates the COM object registered under that
    /// CLSID; ClassInterface None means callers reach it only through ILink or afLink.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("83B0E441-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class afLinkClass : ILink, afLink
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(40)]
        public virtual extern void Reverse();
        [DispId(41)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool EnsureVisible();
        
        /// <summary>
        /// The result comes straight from the COM object as an interface pointer, and Org and Dst
        /// are passed to it unchanged.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(42)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern afLink Clone([MarshalAs(UnmanagedType.Interface)] afNode Org, [MarshalAs(UnmanagedType.Interface)] afNode Dst);
        [DispId(43)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void PropertyPage([MarshalAs(UnmanagedType.BStr)] string title, int page);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(44)]
        public virtual extern void Refresh();
    }
}
