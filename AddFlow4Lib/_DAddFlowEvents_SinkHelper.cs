/*
 * Receives the AddFlow control's event calls through the _DAddFlowEvents interface and forwards
 * each one to the matching public delegate field. Each method checks only its own delegate for
 * null and returns without doing anything when no handler is attached, so events without
 * subscribers are dropped silently. Arguments passed by ref go straight through to the delegate,
 * so a handler's changes to them reach the caller of the interface method. ClassInterfaceType.None
 * means no class interface is generated, so outside callers reach instances only through
 * _DAddFlowEvents.
 */
namespace AddFlow4Lib
{
    /// <summary>
    /// Notification Sink class for <see cref="_DAddFlowEvents"/>.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DAddFlowEvents_SinkHelper : _DAddFlowEvents
    {
        /// <summary>
        /// Every delegate field starts null and is assigned from outside to subscribe to one event.
        /// Assigning replaces any earlier handler, while combining delegates with += makes the
        /// matching method invoke all of them in order.
        /// </summary>
        public _DAddFlowEvents_ClickEventHandler m_ClickDelegate = null;
        public _DAddFlowEvents_DblClickEventHandler m_DblClickDelegate = null;
        public _DAddFlowEvents_MouseDownEventHandler m_MouseDownDelegate = null;
        public _DAddFlowEvents_MouseMoveEventHandler m_MouseMoveDelegate = null;
        public _DAddFlowEvents_MouseUpEventHandler m_MouseUpDelegate = null;
        public _DAddFlowEvents_KeyDownEventHandler m_KeyDownDelegate = null;
        public _DAddFlowEvents_KeyPressEventHandler m_KeyPressDelegate = null;
        public _DAddFlowEvents_KeyUpEventHandler m_KeyUpDelegate = null;
        public _DAddFlowEvents_ErrorEventHandler m_ErrorDelegate = null;
        public _DAddFlowEvents_ScrollEventHandler m_ScrollDelegate = null;
        public _DAddFlowEvents_afLostFocusEventHandler m_afLostFocusDelegate = null;
        public _DAddFlowEvents_afGotFocusEventHandler m_afGotFocusDelegate = null;
        public _DAddFlowEvents_BeforeEditEventHandler m_BeforeEditDelegate = null;
        public _DAddFlowEvents_AfterEditEventHandler m_AfterEditDelegate = null;
        public _DAddFlowEvents_AfterAddNodeEventHandler m_AfterAddNodeDelegate = null;
        public _DAddFlowEvents_AfterAddLinkEventHandler m_AfterAddLinkDelegate = null;
        public _DAddFlowEvents_BeforeAddNodeEventHandler m_BeforeAddNodeDelegate = null;
        public _DAddFlowEvents_BeforeAddLinkEventHandler m_BeforeAddLinkDelegate = null;
        public _DAddFlowEvents_AfterResizeEventHandler m_AfterResizeDelegate = null;
        public _DAddFlowEvents_AfterMoveEventHandler m_AfterMoveDelegate = null;
        public _DAddFlowEvents_AfterStretchEventHandler m_AfterStretchDelegate = null;
        public _DAddFlowEvents_AfterSelectEventHandler m_AfterSelectDelegate = null;

        /// <summary>
        /// Starts at 0 and is neither read nor written by any method here, so its value depends
        /// entirely on other code.
        /// </summary>
        public int m_dwCookie = 0;

        /// <summary>
        /// Being internal, the constructor lets only code in this assembly create instances, so
        /// handlers are attached after construction through the public fields.
        /// </summary>
        internal _DAddFlowEvents_SinkHelper()
        {
        }

        public void Click()
        {
            if (m_ClickDelegate != null)
                m_ClickDelegate();
        }
        public void DblClick()
        {
            if (m_DblClickDelegate != null)
                m_DblClickDelegate();
        }
        /// <summary>
        /// Shift, Button and the coordinates are passed by value, so a handler cannot alter what
        /// the caller sees; MouseMove and MouseUp forward the same way.
        /// </summary>
        public void MouseDown(short Shift, short Button, int x, int y)
        {
            if (m_MouseDownDelegate != null)
                m_MouseDownDelegate(Shift, Button, x, y);
        }

        public void MouseMove(short Shift, short Button, int x, int y)
        {
            if (m_MouseMoveDelegate != null)
                m_MouseMoveDelegate(Shift, Button, x, y);
        }
        public void MouseUp(short Shift, short Button, int x, int y)
        {
            if (m_MouseUpDelegate != null)
                m_MouseUpDelegate(Shift, Button, x, y);
        }
        /// <summary>
        /// key is passed by ref, so a handler that changes it changes the value the caller reads
        /// after return. With no handler, key stays as it was passed.
        /// </summary>
        public void KeyDown(ref short key, short Shift)
        {
            if (m_KeyDownDelegate != null)
                m_KeyDownDelegate(ref key, Shift);
        }
        /// <summary>
        /// KeyAscii is by ref, like key in KeyDown, so a handler may rewrite the character code
        /// before the caller reads it back.
        /// </summary>
        public void KeyPress(ref short KeyAscii)
        {
            if (m_KeyPressDelegate != null)
                m_KeyPressDelegate(ref KeyAscii);
        }
        public void KeyUp(ref short KeyCode, short Shift)
        {
            if (m_KeyUpDelegate != null)
                m_KeyUpDelegate(ref KeyCode, Shift);
        }
        /// <summary>
        /// Only ErrorMessage and Enabled are by ref, so a handler can replace the message text or
        /// change the flag. The other five arguments are copies.
        /// </summary>
        public void Error(short ErrorID, ref string ErrorMessage, int SourceNote, string ProcedureName, string Reserved, int RetryCount, ref bool Enabled)
        {
            if (m_ErrorDelegate != null)
                m_ErrorDelegate(ErrorID, ref  ErrorMessage, SourceNote, ProcedureName, Reserved, RetryCount, ref  Enabled);
        }
        public void Scroll()
        {
            if (m_ScrollDelegate != null)
                m_ScrollDelegate();
        }
        public void afLostFocus()
        {
            if (m_afLostFocusDelegate != null)
                m_afLostFocusDelegate();
        }
        public void afGotFocus()
        {
            if (m_afGotFocusDelegate != null)
                m_afGotFocusDelegate();
        }
        /// <summary>
        /// key is by ref here as well, so a handler can change it before the caller continues.
        /// </summary>
        public void BeforeEdit(ref short key)
        {
            if (m_BeforeEditDelegate != null)
                m_BeforeEditDelegate(ref key);
        }
        /// <summary>
        /// Both key and Content are by ref, so a handler can change either one; with no handler,
        /// both return unchanged.
        /// </summary>
        public void AfterEdit(ref short key, ref string Content)
        {
            if (m_AfterEditDelegate != null)
                m_AfterEditDelegate(ref key, ref  Content);
        }
        public void AfterAddNode(afNode Node)
        {
            if (m_AfterAddNodeDelegate != null)
                m_AfterAddNodeDelegate(Node);
        }
        public void AfterAddLink(afLink Link)
        {
            if (m_AfterAddLinkDelegate != null)
                m_AfterAddLinkDelegate(Link);
        }
        /// <summary>
        /// Cancel is by ref and is the only output. With no handler it keeps whatever value the
        /// caller passed in, and the position and size arguments are copies.
        /// </summary>
        public void BeforeAddNode(float x, float y, float cx, float cy, ref short Cancel)
        {
            if (m_BeforeAddNodeDelegate != null)
                m_BeforeAddNodeDelegate(x, y, cx, cy, ref  Cancel);
        }
        /// <summary>
        /// Like BeforeAddNode, the handler's only way to answer is through Cancel. The two node
        /// references are passed by value.
        /// </summary>
        public void BeforeAddLink(afNode Node1, afNode Node2, ref short Cancel)
        {
            if (m_BeforeAddLinkDelegate != null)
                m_BeforeAddLinkDelegate(Node1, Node2, ref  Cancel);
        }
        public void AfterResize()
        {
            if (m_AfterResizeDelegate != null)
                m_AfterResizeDelegate();
        }
        public void AfterMove()
        {
            if (m_AfterMoveDelegate != null)
                m_AfterMoveDelegate();
        }
        public void AfterStretch()
        {
            if (m_AfterStretchDelegate != null)
                m_AfterStretchDelegate();
        }
        /// <summary>
        /// Unlike AfterAddNode and AfterAddLink, this event forwards no object, so a handler
        /// receives no argument telling it what was selected.
        /// </summary>
        public void AfterSelect()
        {
            if (m_AfterSelectDelegate != null)
                m_AfterSelectDelegate();
        }
    }
}
