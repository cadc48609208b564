/*
 * Handler shape for the link-added event, receiving the new afLink.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_AfterAddLinkEventHandler([MarshalAs(UnmanagedType.Interface)] afLink NewLink);
}
