/*
 * Handler shape for the pre-edit event; Cancel is returned by ref.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_BeforeEditEventHandler(ref short Cancel);
}
