/*
 * Parameterless handler shape matching the AfterMove event method (DispId 11).
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_AfterMoveEventHandler();
}
