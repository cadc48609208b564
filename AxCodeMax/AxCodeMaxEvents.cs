/*
 * Wraps the editor control's COM event callbacks as .NET-style events for an AxCodeMax host.
 * AxCodeMaxEventMulticaster implements the CodeMax.ICodeMaxEvents sink interface, so the control
 * calls one of its methods for each notification. Each method copies its arguments into a new
 * event-argument object from the top of this file. It then calls the matching RaiseOn method on
 * the parent AxCodeMax, with that parent as the sender. For callbacks declared bool, the parent's
 * answer is returned straight to the control, and the delegates at the end give the handler
 * signatures those events use.
 */
using System.Runtime.InteropServices;
namespace AxCodeMax
{
	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_ChangeEvent {
		/// <summary>
		/// Every event-argument class keeps the CodeMax.CodeMax instance that fired the callback in
		/// a public field, so a handler can tell which control the notification came from even
		/// though the sender is the AxCodeMax wrapper.
		/// </summary>
		public CodeMax.CodeMax control;
		/// <summary>
		/// The constructor only stores the reference it is given and checks nothing, so a null
		/// control from the caller reaches handlers as null.
		/// </summary>
		public ICodeMaxEvents_ChangeEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_HScrollEvent {
		/// <summary>
		/// Like the other control-only classes here, this one carries no scroll position; a handler
		/// that needs it must query the control through this field.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_HScrollEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_VScrollEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_VScrollEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_SelChangeEvent {
		/// <summary>
		/// The selection itself is not copied into the event, so a handler reads the current
		/// selection from the control when the event is raised.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_SelChangeEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_ViewChangeEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_ViewChangeEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_ModifiedChangeEvent {
		/// <summary>
		/// The control field is public and writable; a handler may reassign it, but the multicaster
		/// never reads the object again after raising the event, so nothing returns to the control
		/// that way.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_ModifiedChangeEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_ShowPropsEvent {
		/// <summary>
		/// This callback is one whose result matters: the multicaster returns the bool from the
		/// parent's RaiseOnShowProps to the control.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_ShowPropsEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_PropsChangeEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_PropsChangeEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_CreateEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_CreateEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_DestroyEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_DestroyEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_SetFocusEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_SetFocusEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_KillFocusEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_KillFocusEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_ClickEvent {
		/// <summary>
		/// The click-related callbacks (Click, DblClick, RClick) return a bool to the control,
		/// while RDblClick is declared void, so only the first three pass a handler's answer back.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_ClickEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_DblClickEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_DblClickEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_RDblClickEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_RDblClickEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_ReturnEvent {
		/// <summary>
		/// Return is also a bool callback; whatever the parent's RaiseOnReturn yields is handed
		/// back to the control unchanged.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_ReturnEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_RClickEvent {
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_RClickEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_DeleteLineEvent {
		public CodeMax.CodeMax control;
	    	/// <summary>
	    	/// The line value is stored exactly as the control passed it; no range check or index
	    	/// conversion happens here.
	    	/// </summary>
	    	public int lLine;
	    	/// <summary>
	    	/// lItemData is copied through untouched, so a handler sees the same integer the
	    	/// control supplied for the deleted line.
	    	/// </summary>
	    	public int lItemData;
		public ICodeMaxEvents_DeleteLineEvent(CodeMax.CodeMax control
					, int lLine
					, int lItemData)  {
			this.control = control;
		    	this.lLine = lLine;
		    	this.lItemData = lItemData;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_CmdFailureEvent {
		public CodeMax.CodeMax control;
	    	/// <summary>
	    	/// The failed command is kept in the control's own cmCommand enumeration type rather
	    	/// than being converted to a plain integer.
	    	/// </summary>
	    	public CodeMax.cmCommand lCmd;
	    	/// <summary>
	    	/// The error code also stays a CodeMax.cmCommandErr, so handlers can compare it with
	    	/// that enumeration's members directly.
	    	/// </summary>
	    	public CodeMax.cmCommandErr lErrCode;
		public ICodeMaxEvents_CmdFailureEvent(CodeMax.CodeMax control
						, CodeMax.cmCommand lCmd
						, CodeMax.cmCommandErr lErrCode)  {
			this.control = control;
		    	this.lCmd = lCmd;
		    	this.lErrCode = lErrCode;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_RegisteredCmdEvent {
		public CodeMax.CodeMax control;
	    	/// <summary>
	    	/// RegisteredCmd is a void callback, so this command value only informs handlers and
	    	/// nothing comes back to the control.
	    	/// </summary>
	    	public CodeMax.cmCommand lCmd;
		public ICodeMaxEvents_RegisteredCmdEvent(CodeMax.CodeMax control
						, CodeMax.cmCommand lCmd)  {
			this.control = control;
		    	this.lCmd = lCmd;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_KeyDownEvent {
		public CodeMax.CodeMax control;
	    	/// <summary>
	    	/// keyCode and shift are passed along as raw integers in the order the sink received
	    	/// them, with no mapping to Windows Forms key types.
	    	/// </summary>
	    	public int keyCode;
	    	public int shift;
		public ICodeMaxEvents_KeyDownEvent(CodeMax.CodeMax control
					, int keyCode
					, int shift)  {
			this.control = control;
		    	this.keyCode = keyCode;
		    	this.shift = shift;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_KeyUpEvent {
		public CodeMax.CodeMax control;
	    	public int keyCode;
	    	public int shift;
		public ICodeMaxEvents_KeyUpEvent(CodeMax.CodeMax control
					, int keyCode
					, int shift)  {
			this.control = control;
		    	this.keyCode = keyCode;
		    	this.shift = shift;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_KeyPressEvent {
		public CodeMax.CodeMax control;
	    	/// <summary>
	    	/// KeyPress carries keyAscii instead of keyCode, kept exactly as the control supplied
	    	/// it, with the same shift value as the key-down and key-up events.
	    	/// </summary>
	    	public int keyAscii;
	    	public int shift;
		public ICodeMaxEvents_KeyPressEvent(CodeMax.CodeMax control
					, int keyAscii
					, int shift)  {
			this.control = control;
		    	this.keyAscii = keyAscii;
		    	this.shift = shift;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_MouseDownEvent {
		public CodeMax.CodeMax control;
	    	/// <summary>
	    	/// The mouse event classes share this layout: button, shift and the x and y position,
	    	/// each copied unchanged from the sink call.
	    	/// </summary>
	    	public int button;
	    	public int shift;
	    	/// <summary>
	    	/// The coordinates are not scaled or translated here, so they stay in whatever units
	    	/// the control reports.
	    	/// </summary>
	    	public int x;
	    	public int y;
		public ICodeMaxEvents_MouseDownEvent(CodeMax.CodeMax control
					, int button
					, int shift
					, int x
					, int y)  {
			this.control = control;
		    	this.button = button;
		    	this.shift = shift;
		    	this.x = x;
		    	this.y = y;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_MouseMoveEvent {
		public CodeMax.CodeMax control;
	    	public int button;
	    	public int shift;
	    	public int x;
	    	public int y;
		public ICodeMaxEvents_MouseMoveEvent(CodeMax.CodeMax control
					, int button
					, int shift
					, int x
					, int y)  {
			this.control = control;
		    	this.button = button;
		    	this.shift = shift;
		    	this.x = x;
		    	this.y = y;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_MouseUpEvent {
		public CodeMax.CodeMax control;
	    	public int button;
	    	public int shift;
	    	public int x;
	    	public int y;
		public ICodeMaxEvents_MouseUpEvent(CodeMax.CodeMax control
					, int button
					, int shift
					, int x
					, int y)  {
			this.control = control;
		    	this.button = button;
		    	this.shift = shift;
		    	this.x = x;
		    	this.y = y;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_OvertypeChangeEvent {
		/// <summary>
		/// Like the other state-change notifications, OvertypeChange carries only the control, and
		/// a handler reads the current mode from it.
		/// </summary>
		public CodeMax.CodeMax control;
		public ICodeMaxEvents_OvertypeChangeEvent(CodeMax.CodeMax control)  {
			this.control = control;
		}
	}

	/// <summary>
	/// Event class.
	/// </summary>
	public class ICodeMaxEvents_FindWrappedEvent {
		public CodeMax.CodeMax control;
	    	public CodeMax.cmCommand lCmd;
	    	/// <summary>
	    	/// bForward keeps the direction flag of the search that wrapped, alongside the find
	    	/// command held in lCmd.
	    	/// </summary>
	    	public bool bForward;
		public ICodeMaxEvents_FindWrappedEvent(CodeMax.CodeMax control
					, CodeMax.cmCommand lCmd
					, bool bForward)  {
			this.control = control;
		    	this.lCmd = lCmd;
		    	this.bForward = bForward;
		}
	}

	/// <summary>
	/// This class contains the event methods.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxCodeMaxEventMulticaster : CodeMax.ICodeMaxEvents {
		/// <summary>
		/// The parent is the AxCodeMax wrapper that owns the public events; every sink method
		/// forwards to it. ClassInterfaceType.None means no class interface is generated for COM,
		/// so the control can reach this object only through ICodeMaxEvents.
		/// </summary>
		private AxCodeMax parent;
		/// <summary>
		/// The parent is never null-checked; if it is null, the first callback from the control
		/// throws a NullReferenceException inside the sink method.
		/// </summary>
		public AxCodeMaxEventMulticaster(AxCodeMax parent)  {
			this.parent = parent;
		}
		/// <summary>
		/// Each sink method follows the same pattern: build a fresh argument object for this call,
		/// then pass the parent as sender so handlers see the wrapper and not the multicaster. The
		/// methods are virtual, so a subclass can intercept a notification before it reaches the
		/// parent.
		/// </summary>
		public virtual void Change(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_ChangeEvent e = new ICodeMaxEvents_ChangeEvent(control);
			parent.RaiseOnChange(parent, e);
		}
		public virtual void HScroll(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_HScrollEvent e = new ICodeMaxEvents_HScrollEvent(control);
			parent.RaiseOnHScroll(parent, e);
		}
		public virtual void VScroll(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_VScrollEvent e = new ICodeMaxEvents_VScrollEvent(control);
			parent.RaiseOnVScroll(parent, e);
		}
		public virtual void SelChange(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_SelChangeEvent e = new ICodeMaxEvents_SelChangeEvent(control);
			parent.RaiseOnSelChange(parent, e);
		}
		public virtual void ViewChange(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_ViewChangeEvent e = new ICodeMaxEvents_ViewChangeEvent(control);
			parent.RaiseOnViewChange(parent, e);
		}
		public virtual void ModifiedChange(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_ModifiedChangeEvent e = new ICodeMaxEvents_ModifiedChangeEvent(control);
			parent.RaiseOnModifiedChange(parent, e);
		}
		/// <summary>
		/// A bool sink method returns the parent's result directly, so the value a ShowProps
		/// handler produces through RaiseOnShowProps decides what the control receives.
		/// </summary>
		public virtual bool ShowProps(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_ShowPropsEvent e = new ICodeMaxEvents_ShowPropsEvent(control);
			return parent.RaiseOnShowProps(parent, e);
		}
		public virtual void PropsChange(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_PropsChangeEvent e = new ICodeMaxEvents_PropsChangeEvent(control);
			parent.RaiseOnPropsChange(parent, e);
		}
		public virtual void Create(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_CreateEvent e = new ICodeMaxEvents_CreateEvent(control);
			parent.RaiseOnCreate(parent, e);
		}
		public virtual void Destroy(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_DestroyEvent e = new ICodeMaxEvents_DestroyEvent(control);
			parent.RaiseOnDestroy(parent, e);
		}
		public virtual void SetFocus(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_SetFocusEvent e = new ICodeMaxEvents_SetFocusEvent(control);
			parent.RaiseOnSetFocus(parent, e);
		}
		public virtual void KillFocus(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_KillFocusEvent e = new ICodeMaxEvents_KillFocusEvent(control);
			parent.RaiseOnKillFocus(parent, e);
		}
		/// <summary>
		/// The parent method here is RaiseOnClickEvent, with the Event suffix, unlike
		/// RaiseOnDblClick below; a new forwarding method must match each parent name exactly.
		/// </summary>
		public virtual bool Click(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_ClickEvent e = new ICodeMaxEvents_ClickEvent(control);
			return parent.RaiseOnClickEvent(parent, e);
		}
		public virtual bool DblClick(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_DblClickEvent e = new ICodeMaxEvents_DblClickEvent(control);
			return parent.RaiseOnDblClick(parent, e);
		}
		public virtual void RDblClick(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_RDblClickEvent e = new ICodeMaxEvents_RDblClickEvent(control);
			parent.RaiseOnRDblClick(parent, e);
		}
		public virtual bool Return(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_ReturnEvent e = new ICodeMaxEvents_ReturnEvent(control);
			return parent.RaiseOnReturn(parent, e);
		}
		public virtual bool RClick(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_RClickEvent e = new ICodeMaxEvents_RClickEvent(control);
			return parent.RaiseOnRClick(parent, e);
		}
		/// <summary>
		/// DeleteLine only notifies: the line and its item data are wrapped and raised, and the
		/// method returns nothing to the control.
		/// </summary>
		public virtual void DeleteLine(CodeMax.CodeMax control
		            , int lLine
		            , int lItemData)
		{
			ICodeMaxEvents_DeleteLineEvent e = new ICodeMaxEvents_DeleteLineEvent (control
		                                                , lLine
		                                                , lItemData);
			parent.RaiseOnDeleteLineEvent(parent, e);
		}
		/// <summary>
		/// The command and error code are forwarded unchanged, and the parent's bool result is what
		/// the control gets back for the failed command.
		/// </summary>
		public virtual bool CmdFailure(CodeMax.CodeMax control, CodeMax.cmCommand lCmd
		            , CodeMax.cmCommandErr lErrCode)
		{
			ICodeMaxEvents_CmdFailureEvent e = new ICodeMaxEvents_CmdFailureEvent (control
		                                                , lCmd
		                                                , lErrCode);
			return parent.RaiseOnCmdFailure(parent, e);
		}
		public virtual void RegisteredCmd(CodeMax.CodeMax control, CodeMax.cmCommand lCmd)
		{
			ICodeMaxEvents_RegisteredCmdEvent e = new ICodeMaxEvents_RegisteredCmdEvent (control
		                                                , lCmd);
			parent.RaiseOnRegisteredCmd(parent, e);
		}
		/// <summary>
		/// Key callbacks return the parent's bool, so a handler's result for RaiseOnKeyDownEvent
		/// flows back to the control for the same key message.
		/// </summary>
		public virtual bool KeyDown(CodeMax.CodeMax control
		            , int keyCode
		            , int shift)
		{
			ICodeMaxEvents_KeyDownEvent e = new ICodeMaxEvents_KeyDownEvent (control
		                                                , keyCode
		                                                , shift);
			return parent.RaiseOnKeyDownEvent(parent, e);
		}
		public virtual bool KeyUp(CodeMax.CodeMax control
		            , int keyCode
		            , int shift)
		{
			ICodeMaxEvents_KeyUpEvent e = new ICodeMaxEvents_KeyUpEvent (control
		                                                , keyCode
		                                                , shift);
			return parent.RaiseOnKeyUpEvent(parent, e);
		}
		/// <summary>
		/// KeyPress mirrors KeyDown but forwards keyAscii where KeyDown forwards keyCode; the shift
		/// argument is passed through as is.
		/// </summary>
		public virtual bool KeyPress(CodeMax.CodeMax control
			, int keyAscii
		            , int shift)
		{
			ICodeMaxEvents_KeyPressEvent e = new ICodeMaxEvents_KeyPressEvent (control
		                                                , keyAscii
		                                                , shift);
			return parent.RaiseOnKeyPressEvent(parent, e);
		}
		/// <summary>
		/// The mouse callbacks pass all four integers in the order button, shift, x, y; changing
		/// that order in the constructor call would silently swap fields for handlers.
		/// </summary>
		public virtual bool MouseDown(CodeMax.CodeMax control
		            , int button
		            , int shift
		            , int x
		            , int y)
		{
			ICodeMaxEvents_MouseDownEvent e = new ICodeMaxEvents_MouseDownEvent (control
		                                                , button
		                                                , shift
		                                                , x
		                                                , y);
			return parent.RaiseOnMouseDownEvent(parent, e);
		}
		/// <summary>
		/// MouseMove builds a new argument object on every call, and the parent's bool reply is
		/// returned to the control.
		/// </summary>
		public virtual bool MouseMove(CodeMax.CodeMax control
		            , int button
		            , int shift
		            , int x
		            , int y)
		{
			ICodeMaxEvents_MouseMoveEvent e = new ICodeMaxEvents_MouseMoveEvent (control
		                                                , button
		                                                , shift
		                                                , x
		                                                , y);
			return parent.RaiseOnMouseMoveEvent(parent, e);
		}
		public virtual bool MouseUp(CodeMax.CodeMax control
		            , int button
		            , int shift
		            , int x
		            , int y)
		{
			ICodeMaxEvents_MouseUpEvent e = new ICodeMaxEvents_MouseUpEvent (control
		                                                , button
		                                                , shift
		                                                , x
		                                                , y);
			return parent.RaiseOnMouseUpEvent(parent, e);
		}
		/// <summary>
		/// OvertypeChange is void, so the control gets no answer from this notification.
		/// </summary>
		public virtual void OvertypeChange(CodeMax.CodeMax control)
		{
			ICodeMaxEvents_OvertypeChangeEvent e = new ICodeMaxEvents_OvertypeChangeEvent(control);
			parent.RaiseOnOvertypeChange(parent, e);
		}
		/// <summary>
		/// FindWrapped returns the parent's bool for a search that wrapped, together with the
		/// command and its direction.
		/// </summary>
		public virtual bool FindWrapped(CodeMax.CodeMax control
		            , CodeMax.cmCommand lCmd
		            , bool bForward)
		{
			ICodeMaxEvents_FindWrappedEvent e = new ICodeMaxEvents_FindWrappedEvent (control
		                                                , lCmd
		                                                , bForward);
			return parent.RaiseOnFindWrapped(parent, e);
		}
	}
	// define the delgates
	public delegate void ICodeMaxEvents_ChangeEventHandler(object sender, ICodeMaxEvents_ChangeEvent e);
	/// <summary>
	/// The delegates match the sink methods one to one: void sink methods have void delegates, and
	/// bool sink methods have delegates returning bool.
	/// </summary>
	public delegate void ICodeMaxEvents_HScrollEventHandler(object sender, ICodeMaxEvents_HScrollEvent e);
	public delegate void ICodeMaxEvents_VScrollEventHandler(object sender, ICodeMaxEvents_VScrollEvent e);
	public delegate void ICodeMaxEvents_SelChangeEventHandler(object sender, ICodeMaxEvents_SelChangeEvent e);
	public delegate void ICodeMaxEvents_ViewChangeEventHandler(object sender, ICodeMaxEvents_ViewChangeEvent e);
	public delegate void ICodeMaxEvents_ModifiedChangeEventHandler(object sender, ICodeMaxEvents_ModifiedChangeEvent e);
	/// <summary>
	/// ShowProps, Click, DblClick, Return, RClick, CmdFailure, the key and mouse delegates and
	/// FindWrapped return bool; their sink methods return the result of the parent's matching
	/// RaiseOn call.
	/// </summary>
	public delegate bool ICodeMaxEvents_ShowPropsEventHandler(object sender, ICodeMaxEvents_ShowPropsEvent e);
	public delegate void ICodeMaxEvents_PropsChangeEventHandler(object sender, ICodeMaxEvents_PropsChangeEvent e);
	public delegate void ICodeMaxEvents_CreateEventHandler(object sender, ICodeMaxEvents_CreateEvent e);
	public delegate void ICodeMaxEvents_DestroyEventHandler(object sender, ICodeMaxEvents_DestroyEvent e);
	public delegate void ICodeMaxEvents_SetFocusEventHandler(object sender, ICodeMaxEvents_SetFocusEvent e);
	public delegate void ICodeMaxEvents_KillFocusEventHandler(object sender, ICodeMaxEvents_KillFocusEvent e);
	public delegate bool ICodeMaxEvents_ClickEventHandler(object sender, ICodeMaxEvents_ClickEvent e);
	public delegate bool ICodeMaxEvents_DblClickEventHandler(object sender, ICodeMaxEvents_DblClickEvent e);
	public delegate void ICodeMaxEvents_RDblClickEventHandler(object sender, ICodeMaxEvents_RDblClickEvent e);
	public delegate bool ICodeMaxEvents_ReturnEventHandler(object sender, ICodeMaxEvents_ReturnEvent e);
	public delegate bool ICodeMaxEvents_RClickEventHandler(object sender, ICodeMaxEvents_RClickEvent e);
	public delegate void ICodeMaxEvents_DeleteLineEventHandler(object sender, ICodeMaxEvents_DeleteLineEvent e);
	public delegate bool ICodeMaxEvents_CmdFailureEventHandler(object sender, ICodeMaxEvents_CmdFailureEvent e);
	public delegate void ICodeMaxEvents_RegisteredCmdEventHandler(object sender, ICodeMaxEvents_RegisteredCmdEvent e);
	public delegate bool ICodeMaxEvents_KeyDownEventHandler(object sender, ICodeMaxEvents_KeyDownEvent e);
	public delegate bool ICodeMaxEvents_KeyUpEventHandler(object sender, ICodeMaxEvents_KeyUpEvent e);
	public delegate bool ICodeMaxEvents_KeyPressEventHandler(object sender, ICodeMaxEvents_KeyPressEvent e);
	public delegate bool ICodeMaxEvents_MouseDownEventHandler(object sender, ICodeMaxEvents_MouseDownEvent e);
	public delegate bool ICodeMaxEvents_MouseMoveEventHandler(object sender, ICodeMaxEvents_MouseMoveEvent e);
	public delegate bool ICodeMaxEvents_MouseUpEventHandler(object sender, ICodeMaxEvents_MouseUpEvent e);
	public delegate void ICodeMaxEvents_OvertypeChangeEventHandler(object sender, ICodeMaxEvents_OvertypeChangeEvent e);
	/// <summary>
	/// The FindWrapped delegate closes the set, and its bool return lines up with the multicaster's
	/// FindWrapped method.
	/// </summary>
	public delegate bool ICodeMaxEvents_FindWrappedEventHandler(object sender, ICodeMaxEvents_FindWrappedEvent e);
}
