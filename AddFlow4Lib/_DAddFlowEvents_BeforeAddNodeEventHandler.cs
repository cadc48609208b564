/*
 * Handler shape receiving the proposed node rectangle; Cancel is returned by ref.
 */
using System.Runtime.InteropServices;
namespace AddFlow4Lib
{
    [ComVisible(false)]
    public delegate void _DAddFlowEvents_BeforeAddNodeEventHandler(float Left, float Top, float Width, float Height, ref short Cancel);
}
