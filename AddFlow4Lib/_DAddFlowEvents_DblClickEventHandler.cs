/*
 * Parameterless handler shape for the stock DblClick event (DispId -601).
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_DblClickEventHandler();
}
