#pragma warning disable 1591

namespace CodeMax
{
    /// <summary>
    /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM callers
    /// reach this object only through the interfaces it implements, here ICodeMaxEvents.
    /// TypeLibTypeFlags.FHidden marks the type as hidden in type library browsers.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ICodeMaxEvents_SinkHelper : global::CodeMax.ICodeMaxEvents
    {
        
        /// <summary>
        /// Each m_...Delegate field holds the handler for the method of the same name, and null
        /// means no handler. Delegates are multicast, so several handlers can be combined into one
        /// field. A combined bool delegate yields only the last handler's result: an earlier
        /// handler returning true followed by one returning false gives false.
        /// </summary>
        public global::CodeMax.ICodeMaxEvents_ChangeEventHandler m_ChangeDelegate;
        
        public global::CodeMax.ICodeMaxEvents_HScrollEventHandler m_HScrollDelegate;
        
        public global::CodeMax.ICodeMaxEvents_VScrollEventHandler m_VScrollDelegate;
        
        public global::CodeMax.ICodeMaxEvents_SelChangeEventHandler m_SelChangeDelegate;
        
        public global::CodeMax.ICodeMaxEvents_ViewChangeEventHandler m_ViewChangeDelegate;
        
        public global::CodeMax.ICodeMaxEvents_ModifiedChangeEventHandler m_ModifiedChangeDelegate;
        
        public global::CodeMax.ICodeMaxEvents_ShowPropsEventHandler m_ShowPropsDelegate;
        
        public global::CodeMax.ICodeMaxEvents_PropsChangeEventHandler m_PropsChangeDelegate;
        
        public global::CodeMax.ICodeMaxEvents_CreateEventHandler m_CreateDelegate;
        
        public global::CodeMax.ICodeMaxEvents_DestroyEventHandler m_DestroyDelegate;
        
        public global::CodeMax.ICodeMaxEvents_SetFocusEventHandler m_SetFocusDelegate;
        
        public global::CodeMax.ICodeMaxEvents_KillFocusEventHandler m_KillFocusDelegate;
        
        public global::CodeMax.ICodeMaxEvents_ClickEventHandler m_ClickDelegate;
        
        public global::CodeMax.ICodeMaxEvents_DblClickEventHandler m_DblClickDelegate;
        
        public global::CodeMax.ICodeMaxEvents_RDblClickEventHandler m_RDblClickDelegate;
        
        public global::CodeMax.ICodeMaxEvents_ReturnEventHandler m_ReturnDelegate;
        
        public global::CodeMax.ICodeMaxEvents_RClickEventHandler m_RClickDelegate;
        
        public global::CodeMax.ICodeMaxEvents_DeleteLineEventHandler m_DeleteLineDelegate;
        
        public global::CodeMax.ICodeMaxEvents_CmdFailureEventHandler m_CmdFailureDelegate;
        
        public global::CodeMax.ICodeMaxEvents_RegisteredCmdEventHandler m_RegisteredCmdDelegate;
        
        public global::CodeMax.ICodeMaxEvents_KeyDownEventHandler m_KeyDownDelegate;
        
        public global::CodeMax.ICodeMaxEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        public global::CodeMax.ICodeMaxEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        public global::CodeMax.ICodeMaxEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        public global::CodeMax.ICodeMaxEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public global::CodeMax.ICodeMaxEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        public global::CodeMax.ICodeMaxEvents_OvertypeChangeEventHandler m_OvertypeChangeDelegate;
        
        public global::CodeMax.ICodeMaxEvents_FindWrappedEventHandler m_FindWrappedDelegate;
        
        /// <summary>
        /// The constructor sets this to 0, and none of the methods below read it, so its meaning
        /// lies with whatever code assigns it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Change and the other void methods share one shape: they test the field, skip the call
        /// when it is null, and otherwise invoke it with the arguments unchanged. An exception
        /// thrown by a handler propagates out to the caller of the interface method.
        /// </summary>
        public void Change(global::CodeMax.CodeMax Control)
        {
            if ((this.m_ChangeDelegate != null))
            {
                this.m_ChangeDelegate(Control);
            }
        }

        public void HScroll(global::CodeMax.CodeMax Control)
        {
            if ((this.m_HScrollDelegate != null))
            {
                this.m_HScrollDelegate(Control);
            }
        }

        public void VScroll(global::CodeMax.CodeMax Control)
        {
            if ((this.m_VScrollDelegate != null))
            {
                this.m_VScrollDelegate(Control);
            }
        }

        public void SelChange(global::CodeMax.CodeMax Control)
        {
            if ((this.m_SelChangeDelegate != null))
            {
                this.m_SelChangeDelegate(Control);
            }
        }

        public void ViewChange(global::CodeMax.CodeMax Control)
        {
            if ((this.m_ViewChangeDelegate != null))
            {
                this.m_ViewChangeDelegate(Control);
            }
        }

        public void ModifiedChange(global::CodeMax.CodeMax Control)
        {
            if ((this.m_ModifiedChangeDelegate != null))
            {
                this.m_ModifiedChangeDelegate(Control);
            }
        }

        /// <summary>
        /// ShowProps and the other bool methods use &amp;&amp;, which short-circuits. With no
        /// handler, the delegate is never touched and the result is false; otherwise the handler's
        /// return value is passed straight back. For example, a handler returning true makes
        /// ShowProps return true.
        /// </summary>
        public bool ShowProps(global::CodeMax.CodeMax Control)
        {
            return ((this.m_ShowPropsDelegate != null) 
                        && this.m_ShowPropsDelegate(Control));
        }

        public void PropsChange(global::CodeMax.CodeMax Control)
        {
            if ((this.m_PropsChangeDelegate != null))
            {
                this.m_PropsChangeDelegate(Control);
            }
        }

        public void Create(global::CodeMax.CodeMax Control)
        {
            if ((this.m_CreateDelegate != null))
            {
                this.m_CreateDelegate(Control);
            }
        }

        public void Destroy(global::CodeMax.CodeMax Control)
        {
            if ((this.m_DestroyDelegate != null))
            {
                this.m_DestroyDelegate(Control);
            }
        }

        public void SetFocus(global::CodeMax.CodeMax Control)
        {
            if ((this.m_SetFocusDelegate != null))
            {
                this.m_SetFocusDelegate(Control);
            }
        }

        public void KillFocus(global::CodeMax.CodeMax Control)
        {
            if ((this.m_KillFocusDelegate != null))
            {
                this.m_KillFocusDelegate(Control);
            }
        }

        /// <summary>
        /// Click returns false both when no handler is set and when the handler returns false, so
        /// the caller cannot tell these two cases apart from the result.
        /// </summary>
        public bool Click(global::CodeMax.CodeMax Control)
        {
            return ((this.m_ClickDelegate != null) 
                        && this.m_ClickDelegate(Control));
        }

        public bool DblClick(global::CodeMax.CodeMax Control)
        {
            return ((this.m_DblClickDelegate != null) 
                        && this.m_DblClickDelegate(Control));
        }

        /// <summary>
        /// RDblClick is void, unlike Click and DblClick, so a handler's outcome is not reported
        /// back to the caller.
        /// </summary>
        public void RDblClick(global::CodeMax.CodeMax Control)
        {
            if ((this.m_RDblClickDelegate != null))
            {
                this.m_RDblClickDelegate(Control);
            }
        }

        public bool Return(global::CodeMax.CodeMax Control)
        {
            return ((this.m_ReturnDelegate != null) 
                        && this.m_ReturnDelegate(Control));
        }

        public bool RClick(global::CodeMax.CodeMax Control)
        {
            return ((this.m_RClickDelegate != null) 
                        && this.m_RClickDelegate(Control));
        }

        /// <summary>
        /// DeleteLine passes lLine and lItemData through untouched, and no range or validity check
        /// happens here.
        /// </summary>
        public void DeleteLine(global::CodeMax.CodeMax Control, int lLine, int lItemData)
        {
            if ((this.m_DeleteLineDelegate != null))
            {
                this.m_DeleteLineDelegate(Control, lLine, lItemData);
            }
        }

        /// <summary>
        /// CmdFailure hands the handler both the cmCommand that failed and its cmCommandErr code.
        /// The bool it returns is false whenever m_CmdFailureDelegate is null.
        /// </summary>
        public bool CmdFailure(global::CodeMax.CodeMax Control, global::CodeMax.cmCommand lCmd, global::CodeMax.cmCommandErr lErrCode)
        {
            return ((this.m_CmdFailureDelegate != null) 
                        && this.m_CmdFailureDelegate(Control, lCmd, lErrCode));
        }

        /// <summary>
        /// RegisteredCmd forwards only the control and the command value, and it returns nothing.
        /// </summary>
        public void RegisteredCmd(global::CodeMax.CodeMax Control, global::CodeMax.cmCommand lCmd)
        {
            if ((this.m_RegisteredCmdDelegate != null))
            {
                this.m_RegisteredCmdDelegate(Control, lCmd);
            }
        }

        /// <summary>
        /// KeyDown, KeyUp and KeyPress forward the key value and Shift as plain ints without
        /// interpreting them. KeyPress names its key argument KeyAscii rather than KeyCode, but the
        /// forwarding is identical.
        /// </summary>
        public bool KeyDown(global::CodeMax.CodeMax Control, int KeyCode, int Shift)
        {
            return ((this.m_KeyDownDelegate != null) 
                        && this.m_KeyDownDelegate(Control, KeyCode, Shift));
        }

        public bool KeyUp(global::CodeMax.CodeMax Control, int KeyCode, int Shift)
        {
            return ((this.m_KeyUpDelegate != null) 
                        && this.m_KeyUpDelegate(Control, KeyCode, Shift));
        }

        public bool KeyPress(global::CodeMax.CodeMax Control, int KeyAscii, int Shift)
        {
            return ((this.m_KeyPressDelegate != null) 
                        && this.m_KeyPressDelegate(Control, KeyAscii, Shift));
        }

        /// <summary>
        /// The three mouse methods pass Button, Shift, X and Y in that fixed order. The delegate
        /// type fixes the signature, so a handler receives them positionally exactly as the
        /// interface delivered them.
        /// </summary>
        public bool MouseDown(global::CodeMax.CodeMax Control, int Button, int Shift, int X, int Y)
        {
            return ((this.m_MouseDownDelegate != null) 
                        && this.m_MouseDownDelegate(Control, Button, Shift, X, Y));
        }

        public bool MouseMove(global::CodeMax.CodeMax Control, int Button, int Shift, int X, int Y)
        {
            return ((this.m_MouseMoveDelegate != null) 
                        && this.m_MouseMoveDelegate(Control, Button, Shift, X, Y));
        }

        public bool MouseUp(global::CodeMax.CodeMax Control, int Button, int Shift, int X, int Y)
        {
            return ((this.m_MouseUpDelegate != null) 
                        && this.m_MouseUpDelegate(Control, Button, Shift, X, Y));
        }

        /// <summary>
        /// OvertypeChange follows the same void pattern as Change.
        /// </summary>
        public void OvertypeChange(global::CodeMax.CodeMax Control)
        {
            if ((this.m_OvertypeChangeDelegate != null))
            {
                this.m_OvertypeChangeDelegate(Control);
            }
        }

        /// <summary>
        /// FindWrapped forwards the command and the bForward flag. It yields false both when
        /// unhandled and when the handler returns false.
        /// </summary>
        public bool FindWrapped(global::CodeMax.CodeMax Control, global::CodeMax.cmCommand lCmd, bool bForward)
        {
            return ((this.m_FindWrappedDelegate != null) 
                        && this.m_FindWrappedDelegate(Control, lCmd, bForward));
        }
        
        /// <summary>
        /// Being internal, this constructor can be called only from inside the assembly, so outside
        /// code cannot create the helper directly.
        /// </summary>
        internal ICodeMaxEvents_SinkHelper()
        {
            // All 28 delegate fields and the cookie start at null and 0, so a freshly built helper
            // answers every event with no call at all, and false where a bool is expected.
            this.m_dwCookie = 0;
            this.m_ChangeDelegate = null;
            this.m_HScrollDelegate = null;
            this.m_VScrollDelegate = null;
            this.m_SelChangeDelegate = null;
            this.m_ViewChangeDelegate = null;
            this.m_ModifiedChangeDelegate = null;
            this.m_ShowPropsDelegate = null;
            this.m_PropsChangeDelegate = null;
            this.m_CreateDelegate = null;
            this.m_DestroyDelegate = null;
            this.m_SetFocusDelegate = null;
            this.m_KillFocusDelegate = null;
            this.m_ClickDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_RDblClickDelegate = null;
            this.m_ReturnDelegate = null;
            this.m_RClickDelegate = null;
            this.m_DeleteLineDelegate = null;
            this.m_CmdFailureDelegate = null;
            this.m_RegisteredCmdDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_OvertypeChangeDelegate = null;
            this.m_FindWrappedDelegate = null;
        }
    }
}
#pragma warning restore 1591
