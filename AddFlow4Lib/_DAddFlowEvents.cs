/*
 * Declares the event interface through which the COM control reports its events to .NET. Each
 * method is one event, and the control calls it through IDispatch::Invoke using the method's
 * DispId. The first nine events use the standard OLE stock-event DispIds -600 to -608 for click,
 * key, mouse and error events. The control's own events use DispIds 1 to 13. A value that a
 * handler writes into a ref parameter goes back to the control after the call returns. This is how
 * the edit, add and error events receive Cancel flags, replaced text or changed key codes.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AddFlow4Lib
{
    /// <summary>
    /// InterfaceIsIDispatch means the control matches calls by DispId rather than by method order,
    /// so reordering these methods changes nothing, while changing a DispId stops that event from
    /// reaching its method.
    /// </summary>
    [ComImport, Guid("83B0E425-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DAddFlowEvents
    {
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Click();
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DblClick();
        /// <summary>
        /// Button and Shift arrive as shorts, and x and y carry the stdole pixel-position aliases,
        /// so they are pixel coordinates; MouseMove and MouseUp below use the same parameter list.
        /// </summary>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        /// <summary>
        /// KeyCode is passed by ref, so a value the handler assigns is returned to the control;
        /// Shift is input only, and KeyUp below works the same way.
        /// </summary>
        [DispId(-602)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyDown(ref short KeyCode, short Shift);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-603)]
        void KeyPress(ref short KeyAscii);
        [DispId(-604)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUp(ref short KeyCode, short Shift);
        /// <summary>
        /// Error follows the stock OLE error event shape: Description and CancelDisplay are ref, so
        /// the handler may replace the text or set the flag, while Number, Scode, Source, HelpFile
        /// and HelpContext are input only.
        /// </summary>
        [DispId(-608)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Error(short Number, [MarshalAs(UnmanagedType.BStr)] ref string Description, int Scode, [MarshalAs(UnmanagedType.BStr)] string Source, [MarshalAs(UnmanagedType.BStr)] string HelpFile, int HelpContext, ref bool CancelDisplay);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Scroll();
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void afLostFocus();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void afGotFocus();
        /// <summary>
        /// Cancel is a ref short rather than a bool, so the handler writes a numeric value that the
        /// control reads back after the call.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeEdit(ref short Cancel);
        /// <summary>
        /// Both Cancel and the edited text NewString are ref, so the handler can return a different
        /// string along with the flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void AfterEdit(ref short Cancel, [MarshalAs(UnmanagedType.BStr)] ref string NewString);
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterAddNode([MarshalAs(UnmanagedType.Interface)] afNode NewNode);
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterAddLink([MarshalAs(UnmanagedType.Interface)] afLink NewLink);
        /// <summary>
        /// The proposed rectangle arrives as four floats because no afNode exists yet; Cancel comes
        /// back to the control before anything is added.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeAddNode(float Left, float Top, float Width, float Height, ref short Cancel);
        /// <summary>
        /// Org and Dst are the two nodes the proposed link would join; only Cancel is passed back.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeAddLink([MarshalAs(UnmanagedType.Interface)] afNode Org, [MarshalAs(UnmanagedType.Interface)] afNode Dst, ref short Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        void AfterResize();
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterMove();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        void AfterStretch();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        void AfterSelect();
    }
}
