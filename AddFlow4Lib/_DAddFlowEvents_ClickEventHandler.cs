/*
 * Parameterless handler shape for the stock Click event (DispId -600).
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_ClickEventHandler();
}
