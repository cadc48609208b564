/*
 * Handler shape for a proposed link between Org and Dst; Cancel is ref.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_BeforeAddLinkEventHandler([MarshalAs(UnmanagedType.Interface)] afNode Org, [MarshalAs(UnmanagedType.Interface)] afNode Dst, ref short Cancel);
}
