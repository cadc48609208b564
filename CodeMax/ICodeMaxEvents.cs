/*
 * Declares the managed side of the CodeMax COM component. There is one delegate type per control
 * event, plus the dispatch interface ICodeMaxEvents whose members the component calls by DispId,
 * plus the dual interfaces IGlobals and IRange. None of these members has a managed body: each is
 * marked InternalCall with runtime method code, so COM interop carries the call to the component
 * named by the interface Guid. Each delegate copies the parameters and return type of the event
 * method with the same name, so a managed handler can be written against the delegate and called
 * from that event method. Every event passes the raising control first, marshalled as a COM
 * interface pointer.
 */
namespace CodeMax {
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// ComVisible(false) keeps this delegate out of what COM clients see, so it exists only for
    /// managed code. Its single Control parameter has the same marshalling as
    /// ICodeMaxEvents.Change, which makes a handler of this type a direct match for that DispId 0
    /// event.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_ChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// Unlike the notification-only delegates, this one returns bool, mirroring
    /// ICodeMaxEvents.Click. A handler must produce a value, and that value is what the event
    /// method hands back to the control.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_ClickEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// The command and its error code arrive as the enum types cmCommand and cmCommandErr, not raw
    /// integers. Interop moves them as their underlying integer values. The bool result matches
    /// ICodeMaxEvents.CmdFailure at DispId 18.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_CmdFailureEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd, [System.Runtime.InteropServices.InAttribute()] cmCommandErr lErrCode);

    /// <summary>
    /// This is a notification with no return value, matching the Create event at DispId 8. Only the
    /// control reference is passed, so any further state must be read back through that reference.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_CreateEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// It returns bool like Click, and its parameter list matches ICodeMaxEvents.DblClick at DispId
    /// 13.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_DblClickEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// Besides the control, two 32-bit signed integers arrive: the line number and an item data
    /// value, in that order. Swapping them in a handler would silently mix them up, because both
    /// are plain int.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_DeleteLineEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int lLine, [System.Runtime.InteropServices.InAttribute()] int lItemData);

    /// <summary>
    /// This is the counterpart of the Create delegate, with the same single-parameter, void shape.
    /// It matches the Destroy event at DispId 9.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_DestroyEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// It carries a command value and a bool direction flag. The flag is named bForward, and its
    /// meaning past that name is not shown. It returns bool, matching ICodeMaxEvents.FindWrapped,
    /// which has the highest DispId here, 27.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_FindWrappedEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd, [System.Runtime.InteropServices.InAttribute()] bool bForward);

    /// <summary>
    /// This is a void notification that carries only the control and matches HScroll at DispId 1.
    /// VScroll has the same shape.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_HScrollEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// The key code and shift state arrive as separate ints. The bool return matches
    /// ICodeMaxEvents.KeyDown at DispId 20.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_KeyDownEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int KeyCode, [System.Runtime.InteropServices.InAttribute()] int Shift);

    /// <summary>
    /// It differs from the KeyDown and KeyUp shapes only in naming its first integer KeyAscii
    /// instead of KeyCode. The marshalled types are identical, so the compiler cannot catch a
    /// handler written for the wrong one of these three delegates.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_KeyPressEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int KeyAscii, [System.Runtime.InteropServices.InAttribute()] int Shift);

    /// <summary>
    /// Its signature is identical to the KeyDown delegate: control, KeyCode, Shift, returning bool.
    /// It matches DispId 21.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_KeyUpEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int KeyCode, [System.Runtime.InteropServices.InAttribute()] int Shift);

    /// <summary>
    /// This is a void focus notification with only the control, pairing with the SetFocus delegate.
    /// It matches DispId 11.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_KillFocusEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// This is a void notification matching ModifiedChange at DispId 5. No new state is passed, so
    /// a handler must query the control for the current modified flag.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_ModifiedChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// It passes the button, the shift state and X and Y coordinates as four separate ints after
    /// the control, and returns bool. MouseMove and MouseUp use this same five-parameter layout.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_MouseDownEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);

    /// <summary>
    /// Its shape is identical to the MouseDown delegate. The event it mirrors has DispId 25, not
    /// 24; a handler is tied to the DispId, not to where the member is declared.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_MouseMoveEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);

    /// <summary>
    /// Its shape is the same as MouseDown and MouseMove. It mirrors ICodeMaxEvents.MouseUp, whose
    /// DispId is 24, even though it is declared after MouseMove.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_MouseUpEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);

    /// <summary>
    /// This is a void notification for OvertypeChange at DispId 26. Only the control is passed, so
    /// the current overtype state must be read from it.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_OvertypeChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// This is a void notification matching PropsChange at DispId 7. ShowProps, which shares the
    /// props naming, returns bool instead.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_PropsChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// It returns bool, mirroring ICodeMaxEvents.RClick at DispId 16. RDblClick below returns
    /// nothing, so the right-button events are not symmetric with Click and DblClick.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_RClickEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// Unlike the DblClick delegate, this one is void, matching the void RDblClick event at DispId
    /// 14. A handler cannot send a value back for this event.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_RDblClickEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// It passes the command as cmCommand and returns nothing, matching RegisteredCmd at DispId 19.
    /// CmdFailure receives the same enum.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_RegisteredCmdEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd);

    /// <summary>
    /// It returns bool and carries only the control, mirroring ICodeMaxEvents.Return at DispId 15.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_ReturnEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// This is a void notification matching SelChange at DispId 3. The new selection is not passed
    /// and must be read from the control.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_SelChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// This is a void focus notification paired with KillFocus. It matches DispId 10.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_SetFocusEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// It returns bool, mirroring ICodeMaxEvents.ShowProps at DispId 6. It is one of the few
    /// single-parameter delegates with a return value.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate bool ICodeMaxEvents_ShowPropsEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// This is a void notification with only the control, matching VScroll at DispId 2. It has the
    /// same shape as HScroll.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_VScrollEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// This is a void notification matching ViewChange at DispId 4. It is the last of the per-event
    /// delegates, and each ICodeMaxEvents member has exactly one delegate here with a matching name
    /// suffix.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void ICodeMaxEvents_ViewChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);

    /// <summary>
    /// Dispatch interface for CodeMax Control
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ECEDB959-AC41-11D2-AB20-000000000000")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Reflection.DefaultMemberAttribute("Change")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface ICodeMaxEvents {
        /// <summary>
        /// DispId 0 is the dispatch default-value ID, which is why DefaultMember on the interface
        /// names Change. PreserveSig keeps the declared signature, with no HRESULT-to-exception
        /// rewrite. InternalCall with runtime code means no managed body exists, and COM interop
        /// supplies the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Change([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// Because the interface is IDispatch-only, the component reaches this member through
        /// Invoke with DispId 1. Renumbering the attribute would route a different event here while
        /// the compiler reports nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void HScroll([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// DispId 2 identifies this vertical scroll event, the partner of HScroll at 1. Only the
        /// control reference travels as an in-parameter, marshalled as an interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void VScroll([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 3. Like the other void events, nothing returns to the caller, so a
        /// handler cannot influence the selection change through this call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SelChange([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 4 and carries only the control. The DispIds from 0 to 5 are all void
        /// notifications with this one-parameter shape.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void ViewChange([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 5. The control argument is marked In, so interop passes it only
        /// toward the handler and never marshals a changed reference back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void ModifiedChange([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// DispId 6 is the first event whose return value flows back through the dispatch call. Its
        /// bool result is the same value the ShowProps delegate type produces.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool ShowProps([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 7 and returns nothing, unlike ShowProps at 6, even though both deal
        /// with properties.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void PropsChange([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 8. The void, single-control shape matches Destroy at 9, so the two
        /// can share a handler body if needed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Create([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 9. The signature is the same as Create, so only the DispId tells
        /// these two events apart at dispatch time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Destroy([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 10. It pairs with KillFocus at 11, and both are void and carry just
        /// the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SetFocus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 11 and has the same marshalling as SetFocus. Nothing is returned to
        /// the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void KillFocus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// DispId 12 returns bool. Through IDispatch the result travels back as an automation
        /// boolean, not a .NET bool in memory.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool Click([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 13 and returns bool like Click. Its right-button counterpart,
        /// RDblClick at 14, is void.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool DblClick([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 14 and returns nothing. This breaks the pattern of the other click
        /// events near it, which return bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void RDblClick([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 15 and returns bool. The member name Return is a legal C# identifier
        /// here only because it is not the lowercase keyword return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool Return([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 16 and returns bool, carrying only the control and no coordinates.
        /// Any position must be read separately.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool RClick([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 17 and is the first event with more than the control. lLine and
        /// lItemData arrive as 32-bit ints by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void DeleteLine([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int lLine, [System.Runtime.InteropServices.InAttribute()] int lItemData);
        
        /// <summary>
        /// It receives DispId 18 and passes the command and error as cmCommand and cmCommandErr.
        /// These enums travel as their integer values inside the dispatch arguments. The bool
        /// result goes back to the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool CmdFailure([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd, [System.Runtime.InteropServices.InAttribute()] cmCommandErr lErrCode);
        
        /// <summary>
        /// It receives DispId 19, passes a cmCommand value and returns nothing. CmdFailure and
        /// FindWrapped take the same enum.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void RegisteredCmd([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd);
        
        /// <summary>
        /// It receives DispId 20. KeyCode and Shift are plain ints, and the bool result returns to
        /// the control like the other key events.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool KeyDown([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int KeyCode, [System.Runtime.InteropServices.InAttribute()] int Shift);
        
        /// <summary>
        /// It receives DispId 21 and has the same parameter types and order as KeyDown. A handler
        /// must rely on the DispId, not the signature, to tell them apart.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool KeyUp([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int KeyCode, [System.Runtime.InteropServices.InAttribute()] int Shift);
        
        /// <summary>
        /// It receives DispId 22 and takes KeyAscii instead of KeyCode. The marshalled type is
        /// still int, so the naming is the only difference from KeyDown and KeyUp.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool KeyPress([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int KeyAscii, [System.Runtime.InteropServices.InAttribute()] int Shift);
        
        /// <summary>
        /// It receives DispId 23 and takes button, shift, X and Y as four in-only ints after the
        /// control. DispIds 24 and 25 use the same shape.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool MouseDown([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
        
        /// <summary>
        /// It has DispId 25, one higher than MouseUp, even though it is declared before it.
        /// Dispatch matches by ID, so the declaration order here has no effect on which method
        /// runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool MouseMove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
        
        /// <summary>
        /// It has DispId 24 and is declared after MouseMove at 25. The component picks this member
        /// by that number, so changing the ID would deliver MouseMove or another event here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool MouseUp([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
        
        /// <summary>
        /// It receives DispId 26. DispId 24 is used by MouseUp, so the IDs from 0 to 27 are all
        /// taken, with none skipped.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void OvertypeChange([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control);
        
        /// <summary>
        /// It receives DispId 27, the highest ID in the interface, and carries a command plus a
        /// bool direction flag. In a dispatch call the flag arrives as an automation boolean, and
        /// the bool result is marshalled back the same way.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool FindWrapped([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CodeMax Control, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd, [System.Runtime.InteropServices.InAttribute()] bool bForward);
    }
    
    /// <summary>
    /// The Globals object provides methods for managing the overall state of the
    /// CodeMax engine.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ECEDB958-AC41-11D2-AB20-000000000000")]
    [System.Reflection.DefaultMemberAttribute("FindMRUList")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IGlobals {
        
        /// <summary>
        ///RegisterLanguage method
        /// </summary>
        /// <param name="strName"> [in] Specifies the name of the new language</param>
        /// <param name="LanguageDef"> [in] Specifies the new language</param>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void RegisterLanguage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] Language LanguageDef);
        
        /// <summary>
        ///UnregisterLanguage method
        /// </summary>
        /// <param name="strName"> [in] Specifies the name of the language to unregister</param>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void UnregisterLanguage([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strName);
        
        /// <summary>
        ///GetHotKeys method
        /// </summary>
        /// <param name="HotKeysBuff"> [in,out] Buffer containing hotkeys.</param>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void GetHotKeys(out System.Array HotKeysBuff);
        
        /// <summary>
        ///SetHotKeys method
        /// </summary>
        /// <param name="HotKeysBuff"> [in] Buffer containing hotkeys.</param>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SetHotKeys([System.Runtime.InteropServices.InAttribute()] ref System.Array HotKeysBuff);
        
        /// <summary>
        ///ResetDefaultHotKeys method
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void ResetDefaultHotKeys();
        
        /// <summary>
        ///GetHotKeyForCmd method
        /// </summary>
        /// <param name="lCmd"> [in] Specifies the command to query.</param>
        /// <param name="lNum"> [in] Query for the i'th hotkey for the command.</param>
        /// <returns>A HotKey object.</returns>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        HotKey GetHotKeyForCmd([System.Runtime.InteropServices.InAttribute()] cmCommand lCmd, [System.Runtime.InteropServices.InAttribute()] int lNum);
        
        /// <summary>
        ///GetNumHotKeysForCmd method
        /// </summary>
        /// <param name="lCmd"> [in] Specifies the command to query</param>
        /// <returns>The number of HotKeys that are registered for the specified command.</returns>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        int GetNumHotKeysForCmd([System.Runtime.InteropServices.InAttribute()] cmCommand lCmd);
        
        /// <summary>
        ///RegisterHotKey method
        /// </summary>
        /// <param name="pHotKey"> [in] HotKey object</param>
        /// <param name="lCmd"> [in] Specifies the command to which the hotkey combo is bound.</param>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void RegisterHotKey([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] HotKey pHotKey, [System.Runtime.InteropServices.InAttribute()] cmCommand lCmd);
        
        /// <summary>
        ///UnregisterHotKey method
        /// </summary>
        /// <param name="pHotKey"> [in] Specifies the hotkey combination to unregister.</param>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void UnregisterHotKey([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] HotKey pHotKey);
        
        /// <summary>
        ///GetCommandString method
        /// </summary>
        /// <param name="lCmd"> [in] Specifies the command to query</param>
        /// <param name="bDescription"> [in] TRUE if the "Description" string is needed</param>
        /// <returns>BSTR that represents the command string or description.</returns>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        string GetCommandString([System.Runtime.InteropServices.InAttribute()] cmCommand lCmd, [System.Runtime.InteropServices.InAttribute()] bool bDescription);
        
        /// <summary>
        ///GetMacro method
        /// </summary>
        /// <param name="lMacro"> [in] Specifies the i'th macro</param>
        /// <param name="MacroBuff"> [in,out] Buffer containing macros.</param>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void GetMacro([System.Runtime.InteropServices.InAttribute()] int lMacro, out System.Array MacroBuff);
        
        /// <summary>
        ///SetMacro method
        /// </summary>
        /// <param name="lMacro"> [in] Specifies the i'th macro</param>
        /// <param name="MacroBuff"> [in] Buffer containing macros.</param>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SetMacro([System.Runtime.InteropServices.InAttribute()] int lMacro, [System.Runtime.InteropServices.InAttribute()] ref System.Array MacroBuff);
        
        /// <summary>
        ///RegisterCommand method
        /// </summary>
        /// <param name="lCmdId"> [in] Specifies the ID of this command</param>
        /// <param name="strName"> [in] Command string</param>
        /// <param name="strDescription"> [in] Description of the command</param>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void RegisterCommand([System.Runtime.InteropServices.InAttribute()] int lCmdId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strDescription);
        
        /// <summary>
        ///UnregisterCommand method
        /// </summary>
        /// <param name="lCmdId"> [in] Specifies the ID of this command</param>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void UnregisterCommand([System.Runtime.InteropServices.InAttribute()] int lCmdId);
        
        /// <summary>
        ///GetLanguageDef method
        /// </summary>
        /// <param name="strName"> [in] Specifies the name of the language</param>
        /// <returns>A Language object.</returns>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        Language GetLanguageDef([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string strName);
        
        /// <summary>
        ///UnregisterAllLanguages method
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void UnregisterAllLanguages();
    }
    
    /// <summary>
    /// Dispatch interface for Range Object
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ECEDB952-AC41-11D2-AB20-000000000000")]
    [System.Reflection.DefaultMemberAttribute("StartLineNo")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IRange {
        
        /// <summary>
        ///IsEmpty method
        /// </summary>
        /// <returns>TRUE if range is empty</returns>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool IsEmpty();
        
        /// <summary>
        ///Empty method
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Empty();
        
        /// <summary>
        ///Normalize method
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Normalize();
    }
}
