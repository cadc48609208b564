/*
 * Handler shape for edit completion; Cancel and NewString return edited.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_AfterEditEventHandler(ref short Cancel, [MarshalAs(UnmanagedType.BStr)] ref string NewString);
}
