/*
 * Gives each dispatch interface a coclass interface whose CoClass attribute names the class that
 * C# creates when code writes new on that interface. It also declares the link point interface and
 * the control's event interface. The event interface's ComEventInterface attribute sends every add
 * and remove on an event to _DAddFlowEvents_EventProvider. The provider forwards each one to its
 * own add_ or remove_ method, and its Finalize unadvises every sink and releases the connection
 * point.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AddFlow4Lib
{
	/// <summary>
	/// Coclass interfaces: each reuses the GUID of its default interface and names its coclass.
	/// </summary>
	[ComImport, Guid("83B0E424-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(AddFlowClass))]
	public interface AddFlow : _DAddFlow, _DAddFlowEvents_Event { }
	/// <summary>
	/// With ComImport and CoClass, new afNode() in C# creates an afNodeClass object and returns it
	/// as afNode.
	/// </summary>
	[ComImport, Guid("83B0E43C-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afNodeClass))]
	public interface afNode : INode { }
	/// <summary>
	/// afLink follows the same rule, creating afLinkClass through new.
	/// </summary>
	[ComImport, Guid("83B0E43F-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afLinkClass))]
	public interface afLink : ILink { }
	/// <summary>
	/// afNodes and afLinks map to their collection classes in the same way.
	/// </summary>
	[ComImport, Guid("83B0E442-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afNodesClass))]
	public interface afNodes : INodes { }
	[ComImport, Guid("83B0E445-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afLinksClass))]
	public interface afLinks : ILinks { }
	[ComImport, Guid("83B0E44B-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afLinkPointsClass))]
	public interface afLinkPoints : ILinkPoints { }
	/// <summary>
	/// afSelNodes and afSelLinks wrap the selection interfaces, which take nodes and links by
	/// interface pointer.
	/// </summary>
	[ComImport, Guid("83B0E44E-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afSelNodesClass))]
	public interface afSelNodes : ISelNodes { }
	[ComImport, Guid("83B0E451-D4EE-11D4-BEDF-BAB7F1EEA455"), CoClass(typeof(afSelLinksClass))]
	public interface afSelLinks : ISelLinks { }
	/// <summary>
	/// afPictures wraps IPictures, whose read-only indexer hands pictures back by int position.
	/// </summary>
	[ComImport, Guid("00E82DCE-424B-4058-91A2-1023BA6CD842"), CoClass(typeof(afPicturesClass))]
	public interface afPictures : IPictures { }

	/// <summary>
	/// One bend or end point of a link, in twips. The GUID fills the gap after ILinks.
	/// </summary>
	[ComImport, Guid("83B0E448-D4EE-11D4-BEDF-BAB7F1EEA455"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface ILinkPoint
	{
		/// <summary>
		/// x and y are plain float properties with get and set and no MethodImpl attributes.
		/// </summary>
		[DispId(1)] float x { get; set; }
		[DispId(2)] float y { get; set; }
	}
	/// <summary>
	/// Unlike the interfaces above, afLinkPoint has no CoClass attribute, so C# cannot create one
	/// with new; points come from ILinkPoints.Add or its indexer.
	/// </summary>
	[ComImport, Guid("83B0E448-D4EE-11D4-BEDF-BAB7F1EEA455")]
	public interface afLinkPoint : ILinkPoint { }

	/// <summary>
	/// Event interface of the control; the provider connects each handler to the source interface.
	/// </summary>
	[ComVisible(false), ComEventInterface(typeof(_DAddFlowEvents), typeof(_DAddFlowEvents_EventProvider))]
	public interface _DAddFlowEvents_Event
	{
		/// <summary>
		/// AddFlowClass implements this interface, so its 22 events must keep these names and
		/// delegate types.
		/// </summary>
		event _DAddFlowEvents_ClickEventHandler Click;
		event _DAddFlowEvents_DblClickEventHandler DblClick;
		event _DAddFlowEvents_MouseDownEventHandler MouseDown;
		event _DAddFlowEvents_MouseMoveEventHandler MouseMove;
		event _DAddFlowEvents_MouseUpEventHandler MouseUp;
		event _DAddFlowEvents_KeyDownEventHandler KeyDown;
		event _DAddFlowEvents_KeyPressEventHandler KeyPress;
		event _DAddFlowEvents_KeyUpEventHandler KeyUp;
		event _DAddFlowEvents_ErrorEventHandler Error;
		event _DAddFlowEvents_ScrollEventHandler Scroll;
		event _DAddFlowEvents_afLostFocusEventHandler afLostFocus;
		event _DAddFlowEvents_afGotFocusEventHandler afGotFocus;
		event _DAddFlowEvents_BeforeEditEventHandler BeforeEdit;
		event _DAddFlowEvents_AfterEditEventHandler AfterEdit;
		event _DAddFlowEvents_AfterAddNodeEventHandler AfterAddNode;
		event _DAddFlowEvents_AfterAddLinkEventHandler AfterAddLink;
		event _DAddFlowEvents_BeforeAddNodeEventHandler BeforeAddNode;
		event _DAddFlowEvents_BeforeAddLinkEventHandler BeforeAddLink;
		event _DAddFlowEvents_AfterResizeEventHandler AfterResize;
		event _DAddFlowEvents_AfterMoveEventHandler AfterMove;
		event _DAddFlowEvents_AfterStretchEventHandler AfterStretch;
		event _DAddFlowEvents_AfterSelectEventHandler AfterSelect;
	}

	/// <summary>
	/// Routes the interface's events to the provider's add_/remove_ methods, and gives Dispose the
	/// Finalize it calls.
	/// </summary>
	internal sealed partial class _DAddFlowEvents_EventProvider
	{
		/// <summary>
		/// Holds the provider's monitor for the whole teardown. When a connection point exists,
		/// each sink helper is unadvised by its cookie, then the list is cleared, the connection
		/// point is released and the field is set to null, so a second call skips all of it. Any
		/// exception is swallowed, and finally always releases the monitor.
		/// </summary>
		public void Finalize() { System.Threading.Monitor.Enter(this); try { if (m_ConnectionPoint != null) { if (m_aEventSinkHelpers != null) foreach (_DAddFlowEvents_SinkHelper h in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(h.m_dwCookie); m_aEventSinkHelpers = null; Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null; } } catch (Exception) { } finally { System.Threading.Monitor.Exit(this); } }
		/// <summary>
		/// Each explicit event accessor forwards to the matching add_ or remove_ method, so a
		/// handler attached through the interface reaches the provider.
		/// </summary>
		event _DAddFlowEvents_ClickEventHandler _DAddFlowEvents_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
		event _DAddFlowEvents_DblClickEventHandler _DAddFlowEvents_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
		event _DAddFlowEvents_MouseDownEventHandler _DAddFlowEvents_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
		event _DAddFlowEvents_MouseMoveEventHandler _DAddFlowEvents_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
		event _DAddFlowEvents_MouseUpEventHandler _DAddFlowEvents_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
		event _DAddFlowEvents_KeyDownEventHandler _DAddFlowEvents_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
		event _DAddFlowEvents_KeyPressEventHandler _DAddFlowEvents_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
		event _DAddFlowEvents_KeyUpEventHandler _DAddFlowEvents_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
		/// <summary>
		/// Error is routed like the input events: add_Error on subscribe and remove_Error on
		/// unsubscribe.
		/// </summary>
		event _DAddFlowEvents_ErrorEventHandler _DAddFlowEvents_Event.Error { add { add_Error(value); } remove { remove_Error(value); } }
		event _DAddFlowEvents_ScrollEventHandler _DAddFlowEvents_Event.Scroll { add { add_Scroll(value); } remove { remove_Scroll(value); } }
		event _DAddFlowEvents_afLostFocusEventHandler _DAddFlowEvents_Event.afLostFocus { add { add_afLostFocus(value); } remove { remove_afLostFocus(value); } }
		event _DAddFlowEvents_afGotFocusEventHandler _DAddFlowEvents_Event.afGotFocus { add { add_afGotFocus(value); } remove { remove_afGotFocus(value); } }
		event _DAddFlowEvents_BeforeEditEventHandler _DAddFlowEvents_Event.BeforeEdit { add { add_BeforeEdit(value); } remove { remove_BeforeEdit(value); } }
		event _DAddFlowEvents_AfterEditEventHandler _DAddFlowEvents_Event.AfterEdit { add { add_AfterEdit(value); } remove { remove_AfterEdit(value); } }
		event _DAddFlowEvents_AfterAddNodeEventHandler _DAddFlowEvents_Event.AfterAddNode { add { add_AfterAddNode(value); } remove { remove_AfterAddNode(value); } }
		event _DAddFlowEvents_AfterAddLinkEventHandler _DAddFlowEvents_Event.AfterAddLink { add { add_AfterAddLink(value); } remove { remove_AfterAddLink(value); } }
		event _DAddFlowEvents_BeforeAddNodeEventHandler _DAddFlowEvents_Event.BeforeAddNode { add { add_BeforeAddNode(value); } remove { remove_BeforeAddNode(value); } }
		event _DAddFlowEvents_BeforeAddLinkEventHandler _DAddFlowEvents_Event.BeforeAddLink { add { add_BeforeAddLink(value); } remove { remove_BeforeAddLink(value); } }
		event _DAddFlowEvents_AfterResizeEventHandler _DAddFlowEvents_Event.AfterResize { add { add_AfterResize(value); } remove { remove_AfterResize(value); } }
		event _DAddFlowEvents_AfterMoveEventHandler _DAddFlowEvents_Event.AfterMove { add { add_AfterMove(value); } remove { remove_AfterMove(value); } }
		event _DAddFlowEvents_AfterStretchEventHandler _DAddFlowEvents_Event.AfterStretch { add { add_AfterStretch(value); } remove { remove_AfterStretch(value); } }
		/// <summary>
		/// AfterSelect is the last of the 22 forwarders, one for each event in
		/// _DAddFlowEvents_Event.
		/// </summary>
		event _DAddFlowEvents_AfterSelectEventHandler _DAddFlowEvents_Event.AfterSelect { add { add_AfterSelect(value); } remove { remove_AfterSelect(value); } }
	}
}
