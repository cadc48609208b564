/*
 * Handler shape for KeyPress; KeyAscii is ref and returns to the control.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_KeyPressEventHandler(ref short KeyAscii);
}
