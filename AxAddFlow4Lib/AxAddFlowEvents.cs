#pragma warning disable CS1591

namespace AxAddFlow4Lib
{
    using System;
    
    
    /// <summary>
    ///    <para>Occurs when the user presses a key while an object has 
    ///       the focus.</para>
    /// </summary>
    public class _DAddFlowEvents_KeyDownEvent
    {
        
        /// <summary>
        /// KeyDown copies this field back into the control's ref argument after handlers run, so a
        /// handler can change the key code the control goes on to use.
        /// </summary>
        public short keyCode;
        
        /// <summary>
        /// KeyDown receives this by value and never copies it back, so changing it has no effect on
        /// the control.
        /// </summary>
        public short shift;
        
        public _DAddFlowEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    ///    <para>Occurs when the user presses and releases an ANSI key.</para>
    /// </summary>
    public class _DAddFlowEvents_KeyPressEvent
    {
        
        /// <summary>
        /// KeyPress writes this field back to its ref argument once the Raise call returns, so the
        /// handler's value replaces the character the control received.
        /// </summary>
        public short keyAscii;
        
        public _DAddFlowEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }
    
    /// <summary>
    ///    <para>Occurs when the user releases a key while an object has 
    ///       the focus.</para>
    /// </summary>
    public class _DAddFlowEvents_KeyUpEvent
    {
        
        /// <summary>
        /// As with KeyDown, this is the one field copied back to the control after the KeyUp
        /// handlers finish.
        /// </summary>
        public short keyCode;
        
        public short shift;
        
        public _DAddFlowEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    public class _DAddFlowEvents_BeforeEditEvent
    {
        
        /// <summary>
        /// BeforeEdit starts this from the control's ref value and returns whatever is here after
        /// handlers run; the meaning of each value is left to the control.
        /// </summary>
        public short cancel;
        
        public _DAddFlowEvents_BeforeEditEvent(short cancel)
        {
            this.cancel = cancel;
        }
    }
    
    public class _DAddFlowEvents_AfterEditEvent
    {
        
        /// <summary>
        /// Both this and newString are written back to AfterEdit's ref arguments, so a handler can
        /// change either one or both.
        /// </summary>
        public short cancel;
        
        public string newString;
        
        public _DAddFlowEvents_AfterEditEvent(short cancel, string newString)
        {
            this.cancel = cancel;
            this.newString = newString;
        }
    }
    
    public class _DAddFlowEvents_AfterAddNodeEvent
    {
        
        /// <summary>
        /// AfterAddNode does not copy this field back, so assigning another node to it does not
        /// affect the control.
        /// </summary>
        public AddFlow4Lib.afNode newNode;
        
        public _DAddFlowEvents_AfterAddNodeEvent(AddFlow4Lib.afNode newNode)
        {
            this.newNode = newNode;
        }
    }
    
    /// <summary>
    ///    <para> Occurs when  the user adds a link between 
    ///       two nodes.</para>
    /// </summary>
    public class _DAddFlowEvents_AfterAddLinkEvent
    {
        
        /// <summary>
        /// Not copied back by AfterAddLink; a handler reads the new link but cannot swap it for
        /// another.
        /// </summary>
        public AddFlow4Lib.afLink newLink;
        
        public _DAddFlowEvents_AfterAddLinkEvent(AddFlow4Lib.afLink newLink)
        {
            this.newLink = newLink;
        }
    }
    
    /// <summary>
    /// BeforeAddNode passes the four bounds by value, so handlers can read them but not move or
    /// resize the node through them.
    /// </summary>
    public class _DAddFlowEvents_BeforeAddNodeEvent
    {
        
        public float left;
        
        public float top;
        
        public float width;
        
        public float height;
        
        /// <summary>
        /// This is the only field of this class copied back to the control after handlers run.
        /// </summary>
        public short cancel;
        
        public _DAddFlowEvents_BeforeAddNodeEvent(float left, float top, float width, float height, short cancel)
        {
            this.left = left;
            this.top = top;
            this.width = width;
            this.height = height;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// org and dst reach BeforeAddLink by value; only cancel is returned to the control.
    /// </summary>
    public class _DAddFlowEvents_BeforeAddLinkEvent
    {
        
        public AddFlow4Lib.afNode org;
        
        public AddFlow4Lib.afNode dst;
        
        public short cancel;
        
        public _DAddFlowEvents_BeforeAddLinkEvent(AddFlow4Lib.afNode org, AddFlow4Lib.afNode dst, short cancel)
        {
            this.org = org;
            this.dst = dst;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    ///    <para>Occurs when the user presses a mouse button. x and y are the mouse position
    ///       in the control.</para>
    /// </summary>
    public class _DAddFlowEvents_MouseDownEvent
    {
        
        /// <summary>
        /// Every field of the three mouse classes is passed by value, and nothing is copied back
        /// after MouseDown, MouseMove or MouseUp.
        /// </summary>
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        public _DAddFlowEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    ///    <para>Occurs when the user moves the mouse. x and y are the mouse position
    ///       in the control.</para>
    /// </summary>
    public class _DAddFlowEvents_MouseMoveEvent
    {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        public _DAddFlowEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    ///    <para>Occurs when the user releases a mouse button. x and y are the mouse position
    ///       in the control.</para>
    /// </summary>
    public class _DAddFlowEvents_MouseUpEvent
    {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        public _DAddFlowEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    ///    <para>Occurs when the control reports an error. A handler can change the description
    ///       and set cancelDisplay to keep the control from showing it.</para>
    /// </summary>
    public class _DAddFlowEvents_ErrorEvent
    {
        
        /// <summary>
        /// Only description and cancelDisplay are copied back by Error; the other fields just
        /// report the error to handlers.
        /// </summary>
        public short number;
        
        public string description;
        
        public int scode;
        
        public string source;
        
        public string helpFile;
        
        public int helpContext;
        
        public bool cancelDisplay;
        
        public _DAddFlowEvents_ErrorEvent(short number, string description, int scode, string source, string helpFile, int helpContext, bool cancelDisplay)
        {
            this.number = number;
            this.description = description;
            this.scode = scode;
            this.source = source;
            this.helpFile = helpFile;
            this.helpContext = helpContext;
            this.cancelDisplay = cancelDisplay;
        }
    }
    
    /// <summary>
    ///     A Wrapper class for the control (so that we get the nice events)
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxAddFlowEventMulticaster : AddFlow4Lib._DAddFlowEvents
    {
        
        /// <summary>
        /// Set once by the constructor and used by every event method as both the target of the
        /// Raise call and the sender, so it must not be null before the control starts firing
        /// events.
        /// </summary>
        private AxAddFlow parent;
        
        public AxAddFlowEventMulticaster(AxAddFlow parent)
        {
            this.parent = parent;
        }
        
        /// <summary>
        /// The sender passed on is the parent control, not this multicaster, so handlers see the
        /// control that owns the events.
        /// </summary>
        public virtual void Click()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnClickEvent(parent, e);
        }
        
        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDblClick(parent, e);
        }
        
        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            _DAddFlowEvents_MouseDownEvent e = new _DAddFlowEvents_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(parent, e);
        }
        
        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _DAddFlowEvents_MouseMoveEvent e = new _DAddFlowEvents_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(parent, e);
        }
        
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _DAddFlowEvents_MouseUpEvent e = new _DAddFlowEvents_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(parent, e);
        }
        
        /// <summary>
        /// The order matters: the event object is built from the incoming value, handlers run, then
        /// the result is read back. For example, if the control passes 65 and a handler sets
        /// e.keyCode to 66, the control gets 66. Copying back before the Raise call would lose the
        /// handler's change.
        /// </summary>
        public virtual void KeyDown(ref short keyCode, short shift)
        {
            _DAddFlowEvents_KeyDownEvent e = new _DAddFlowEvents_KeyDownEvent(keyCode, shift);
            this.parent.RaiseOnKeyDownEvent(parent, e);
            keyCode = e.keyCode;
        }
        
        /// <summary>
        /// Same round trip as KeyDown, with keyAscii as the single value the handler can change.
        /// </summary>
        public virtual void KeyPress(ref short keyAscii)
        {
            _DAddFlowEvents_KeyPressEvent e = new _DAddFlowEvents_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(parent, e);
            keyAscii = e.keyAscii;
        }
        
        /// <summary>
        /// Like KeyDown, only keyCode goes back to the control; shift is in by value and stays
        /// unchanged.
        /// </summary>
        public virtual void KeyUp(ref short keyCode, short shift)
        {
            _DAddFlowEvents_KeyUpEvent e = new _DAddFlowEvents_KeyUpEvent(keyCode, shift);
            this.parent.RaiseOnKeyUpEvent(parent, e);
            keyCode = e.keyCode;
        }
        
        /// <summary>
        /// Two values make the round trip. A handler can rewrite description and set cancelDisplay,
        /// and both are written to the ref parameters after RaiseOnError returns.
        /// </summary>
        public virtual void Error(short number, ref string description, int scode, string source, string helpFile, int helpContext, ref bool cancelDisplay)
        {
            _DAddFlowEvents_ErrorEvent e = new _DAddFlowEvents_ErrorEvent(number, description, scode, source, helpFile, helpContext, cancelDisplay);
            this.parent.RaiseOnError(parent, e);
            description = e.description;
            cancelDisplay = e.cancelDisplay;
        }
        
        public virtual void Scroll()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnScroll(parent, e);
        }
        
        /// <summary>
        /// The method name stands as the event interface declares it; it forwards with an empty
        /// EventArgs like Click.
        /// </summary>
        public virtual void afLostFocus()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnafLostFocus(parent, e);
        }
        
        public virtual void afGotFocus()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnafGotFocus(parent, e);
        }
        
        /// <summary>
        /// If no handler changes e.cancel, the control gets back the value it passed in, because
        /// the field is initialised from the ref argument.
        /// </summary>
        public virtual void BeforeEdit(ref short cancel)
        {
            _DAddFlowEvents_BeforeEditEvent e = new _DAddFlowEvents_BeforeEditEvent(cancel);
            this.parent.RaiseOnBeforeEdit(parent, e);
            cancel = e.cancel;
        }
        
        /// <summary>
        /// Both ref arguments are read from the event object after the handlers run, so an
        /// untouched event returns the original cancel and newString unchanged.
        /// </summary>
        public virtual void AfterEdit(ref short cancel, ref string newString)
        {
            _DAddFlowEvents_AfterEditEvent e = new _DAddFlowEvents_AfterEditEvent(cancel, newString);
            this.parent.RaiseOnAfterEdit(parent, e);
            cancel = e.cancel;
            newString = e.newString;
        }
        
        public virtual void AfterAddNode(AddFlow4Lib.afNode newNode)
        {
            _DAddFlowEvents_AfterAddNodeEvent e = new _DAddFlowEvents_AfterAddNodeEvent(newNode);
            this.parent.RaiseOnAfterAddNode(parent, e);
        }
        
        public virtual void AfterAddLink(AddFlow4Lib.afLink newLink)
        {
            _DAddFlowEvents_AfterAddLinkEvent e = new _DAddFlowEvents_AfterAddLinkEvent(newLink);
            this.parent.RaiseOnAfterAddLink(parent, e);
        }
        
        /// <summary>
        /// Only cancel is written back; the bounds passed in are given to handlers for reading.
        /// </summary>
        public virtual void BeforeAddNode(float left, float top, float width, float height, ref short cancel)
        {
            _DAddFlowEvents_BeforeAddNodeEvent e = new _DAddFlowEvents_BeforeAddNodeEvent(left, top, width, height, cancel);
            this.parent.RaiseOnBeforeAddNode(parent, e);
            cancel = e.cancel;
        }
        
        /// <summary>
        /// As with BeforeAddNode, the handler's only way to affect the control is through e.cancel,
        /// which is copied back after the Raise call.
        /// </summary>
        public virtual void BeforeAddLink(AddFlow4Lib.afNode org, AddFlow4Lib.afNode dst, ref short cancel)
        {
            _DAddFlowEvents_BeforeAddLinkEvent e = new _DAddFlowEvents_BeforeAddLinkEvent(org, dst, cancel);
            this.parent.RaiseOnBeforeAddLink(parent, e);
            cancel = e.cancel;
        }
        
        /// <summary>
        /// AfterResize, AfterMove, AfterStretch and AfterSelect carry no arguments, so each raises
        /// its event with a new empty EventArgs.
        /// </summary>
        public virtual void AfterResize()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnAfterResize(parent, e);
        }
        
        public virtual void AfterMove()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnAfterMove(parent, e);
        }
        
        public virtual void AfterStretch()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnAfterStretch(parent, e);
        }
        
        public virtual void AfterSelect()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnAfterSelect(parent, e);
        }
    }
    
    /// <summary>
    /// Each delegate takes the parent control as sender and the matching argument object as e,
    /// fitting the Raise calls in the multicaster above.
    /// </summary>
    public delegate void _DAddFlowEvents_AfterAddLinkEventHandler(object sender, _DAddFlowEvents_AfterAddLinkEvent e);
    
    public delegate void _DAddFlowEvents_AfterAddNodeEventHandler(object sender, _DAddFlowEvents_AfterAddNodeEvent e);

    public delegate void _DAddFlowEvents_AfterEditEventHandler(object sender, _DAddFlowEvents_AfterEditEvent e);

    public delegate void _DAddFlowEvents_BeforeAddLinkEventHandler(object sender, _DAddFlowEvents_BeforeAddLinkEvent e);

    public delegate void _DAddFlowEvents_BeforeAddNodeEventHandler(object sender, _DAddFlowEvents_BeforeAddNodeEvent e);

    public delegate void _DAddFlowEvents_BeforeEditEventHandler(object sender, _DAddFlowEvents_BeforeEditEvent e);

    public delegate void _DAddFlowEvents_ErrorEventHandler(object sender, _DAddFlowEvents_ErrorEvent e);

    public delegate void _DAddFlowEvents_KeyDownEventHandler(object sender, _DAddFlowEvents_KeyDownEvent e);

    public delegate void _DAddFlowEvents_KeyPressEventHandler(object sender, _DAddFlowEvents_KeyPressEvent e);

    public delegate void _DAddFlowEvents_KeyUpEventHandler(object sender, _DAddFlowEvents_KeyUpEvent e);

    public delegate void _DAddFlowEvents_MouseDownEventHandler(object sender, _DAddFlowEvents_MouseDownEvent e);

    public delegate void _DAddFlowEvents_MouseMoveEventHandler(object sender, _DAddFlowEvents_MouseMoveEvent e);

    public delegate void _DAddFlowEvents_MouseUpEventHandler(object sender, _DAddFlowEvents_MouseUpEvent e);
}

#pragma warning restore CS1591
