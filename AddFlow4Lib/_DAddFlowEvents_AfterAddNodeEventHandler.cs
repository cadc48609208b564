/*
 * Handler shape for the node-added event, receiving the new afNode.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_AfterAddNodeEventHandler([MarshalAs(UnmanagedType.Interface)] afNode NewNode);
}
