/*
 * Parameterless handler shape matching the afLostFocus event method (DispId 2).
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_afLostFocusEventHandler();
}
