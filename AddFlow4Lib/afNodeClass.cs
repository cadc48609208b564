/*
 * Wraps one node object of the COM control. Each member is an extern call that the runtime
 * forwards to the COM object by DispId (52 to 56). Clone returns a new afNode from the control,
 * and GetLinkedNode lets a caller move from this node across a link to another node.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace AddFlow4Lib
{
    [ComImport, Guid("83B0E43E-D4EE-11D4-BEDF-BAB7F1EEA455"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class afNodeClass : INode, afNode
    {
        /// <summary>
        /// GetLinkedNode takes an afLink object and returns the afNode the COM object reports for
        /// it. The link and the result both cross as interface pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(52)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afNode GetLinkedNode([MarshalAs(UnmanagedType.Interface)] afLink link);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(53)]
        public virtual extern bool EnsureVisible();

        /// <summary>
        /// Clone takes no arguments and returns the new node from the COM object as an afNode.
        /// </summary>
        [DispId(54), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern afNode Clone();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(55)]
        public virtual extern void PropertyPage([MarshalAs(UnmanagedType.BStr)] string title, int page);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(56)]
        public virtual extern void Refresh();
    }
}
