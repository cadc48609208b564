/*
 * Handler shape for KeyDown; KeyCode is ref, Shift is input only.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_KeyDownEventHandler(ref short KeyCode, short Shift);
}
