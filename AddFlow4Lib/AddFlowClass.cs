/*
 * Declares the managed face of a COM diagram control and of its link, link-collection, link-point
 * and node dispatch interfaces. No member has a body: each is extern with InternalCall, so the
 * runtime forwards every call to the COM object by its DispId, and all state lives in that object.
 * Objects pass between the types as interface pointers. The control hands out afNodes, afNode and
 * afLink, ILinks.Add builds an afLink from an afNode, and ILinkPoints hands out afLinkPoint. The
 * class's DispIds are written in decimal while _DAddFlow writes most of the same ones in hex, so
 * both must name the same numbers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;
using System.Collections;

namespace AddFlow4Lib
{
	/// <summary>
	/// AddFlow Class
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("83B0E426-D4EE-11D4-BEDF-BAB7F1EEA455")]
	[ComSourceInterfaces("AddFlow4Lib._DAddFlowEvents\0\0")]
	[TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
	public class AddFlowClass : _DAddFlow, AddFlow, _DAddFlowEvents_Event
	{
		/// <summary>
		/// Returns the node collection as an interface pointer, so callers work on the control's
		/// own collection through a runtime callable wrapper.
		/// </summary>
		[DispId(1)] public virtual extern afNodes Nodes { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// SelectedNode, SelectedLink, PointedNode and PointedLink are get-only, so code cannot set
		/// them through these properties.
		/// </summary>
		[DispId(2)] public virtual extern afNode SelectedNode { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(3)] public virtual extern afLink SelectedLink { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(4)] public virtual extern afNode PointedNode { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(5)] public virtual extern afLink PointedLink { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// DispIds 1 to 37 here must match the same properties in _DAddFlow one for one; a mismatch
		/// sends a get or set to another member.
		/// </summary>
		[DispId(6)] public virtual extern bool ReadOnly { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(7)] public virtual extern bool Repaint { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(8)] public virtual extern bool LogicalOnly { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(9)] public virtual extern LinkStyleConstants LinkStyle { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(10)] public virtual extern UserActionConstants LastUserAction { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(11)] public virtual extern bool CanDrawLink { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(12)] public virtual extern EditModeConstants EditMode { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(13)] public virtual extern ShowPropertyPagesConstants ShowPropertyPages { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(14)] public virtual extern bool CanReflexLink { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(15)] public virtual extern AlignmentConstants Alignment { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(16)] public virtual extern ArrowConstants ArrowDst { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// BackColor, ForeColor and DrawColor are plain uint values, so a color object must be
		/// converted to its numeric form before it is assigned.
		/// </summary>
		[DispId(17)] public virtual extern uint BackColor { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(18)] public virtual extern uint ForeColor { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(19)] public virtual extern uint DrawColor { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// DrawWidth is a short, so values beyond 32767 cannot be expressed.
		/// </summary>
		[DispId(20)] public virtual extern short DrawWidth { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(21)] public virtual extern ShapeConstants Shape { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(22)] public virtual extern bool Transparent { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(23)] public virtual extern EllipsisConstants Ellipsis { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(24)] public virtual extern HandleSizeConstants SelectionHandleSize { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(25)] public virtual extern HandleSizeConstants LinkingHandleSize { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(26)] public virtual extern bool NoPrefix { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(27)] public virtual extern SelectActionConstants SelectAction { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(28)] public virtual extern bool OrthogonalDynamic { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(29)] public virtual extern bool ShowGrid { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(30)] public virtual extern bool SnapToGrid { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// xGrid and yGrid are int spacings used with ShowGrid and SnapToGrid above.
		/// </summary>
		[DispId(31)] public virtual extern int xGrid { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(32)] public virtual extern int yGrid { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(33)] public virtual extern MousePointerConstants MousePointer { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// xZoom and yZoom are short, one factor per axis, so horizontal and vertical zoom can
		/// differ.
		/// </summary>
		[DispId(34)] public virtual extern short xZoom { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(35)] public virtual extern short yZoom { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// xScroll and yScroll declare only a getter, so the scroll position can be read here but
		/// not set.
		/// </summary>
		[DispId(36)] public virtual extern int xScroll { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(37)] public virtual extern int yScroll { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// The class implements _DAddFlowEvents_Event, whose ComEventInterface attribute sends each
		/// add and remove to _DAddFlowEvents_EventProvider, which connects a sink to the source
		/// interface named in ComSourceInterfaces.
		/// </summary>
		public virtual extern event _DAddFlowEvents_ClickEventHandler Click;
		public virtual extern event _DAddFlowEvents_DblClickEventHandler DblClick;
		public virtual extern event _DAddFlowEvents_MouseDownEventHandler MouseDown;
		public virtual extern event _DAddFlowEvents_MouseMoveEventHandler MouseMove;
		public virtual extern event _DAddFlowEvents_MouseUpEventHandler MouseUp;
		public virtual extern event _DAddFlowEvents_KeyDownEventHandler KeyDown;
		public virtual extern event _DAddFlowEvents_KeyPressEventHandler KeyPress;
		public virtual extern event _DAddFlowEvents_KeyUpEventHandler KeyUp;
		/// <summary>
		/// Error is raised by the control through the same event sink as the mouse and key events
		/// above.
		/// </summary>
		public virtual extern event _DAddFlowEvents_ErrorEventHandler Error;
		public virtual extern event _DAddFlowEvents_ScrollEventHandler Scroll;
		public virtual extern event _DAddFlowEvents_afLostFocusEventHandler afLostFocus;
		public virtual extern event _DAddFlowEvents_afGotFocusEventHandler afGotFocus;
		/// <summary>
		/// BeforeEdit and AfterEdit, and the BeforeAdd and AfterAdd pairs below, arrive as separate
		/// events, so a handler that needs both must keep its own state between them.
		/// </summary>
		public virtual extern event _DAddFlowEvents_BeforeEditEventHandler BeforeEdit;
		public virtual extern event _DAddFlowEvents_AfterEditEventHandler AfterEdit;
		public virtual extern event _DAddFlowEvents_AfterAddNodeEventHandler AfterAddNode;
		public virtual extern event _DAddFlowEvents_AfterAddLinkEventHandler AfterAddLink;
		public virtual extern event _DAddFlowEvents_BeforeAddNodeEventHandler BeforeAddNode;
		public virtual extern event _DAddFlowEvents_BeforeAddLinkEventHandler BeforeAddLink;
		public virtual extern event _DAddFlowEvents_AfterResizeEventHandler AfterResize;
		public virtual extern event _DAddFlowEvents_AfterMoveEventHandler AfterMove;
		public virtual extern event _DAddFlowEvents_AfterStretchEventHandler AfterStretch;
		public virtual extern event _DAddFlowEvents_AfterSelectEventHandler AfterSelect;
		/// <summary>
		/// Negative DispIds such as -550, -551 and -552 are the standard OLE dispatch ids for
		/// Refresh, DoClick and AboutBox. Each method binds to the control by its DispId, so
		/// changing a DispId rebinds the call to a different member.
		/// </summary>
		[DispId(-550)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Refresh();

		/// <summary>
		/// DispId 97 is written 0x61 in _DAddFlow; both forms are the same number.
		/// </summary>
		[DispId(97)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SelectAll();

		/// <summary>
		/// DispId 98 equals 0x62, the value _DAddFlow gives IsChanged.
		/// </summary>
		[DispId(98)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool IsChanged();

		/// <summary>
		/// DispId 99 equals 0x63 in _DAddFlow.
		/// </summary>
		[DispId(99)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SetChangedFlag(bool Changed);

		/// <summary>
		/// -551 matches the DispId _DAddFlow gives DoClick, so the class and the interface reach
		/// the same member.
		/// </summary>
		[DispId(-551)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void DoClick();

		/// <summary>
		/// The tymed argument picks file (0) or clipboard (1) and format picks WMF (0) or EMF (1);
		/// the file name goes out as a BSTR.
		/// </summary>
		[DispId(100)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SaveImage(SaveImageMediumConstants tymed, SaveImageFormatConstants format, [MarshalAs(UnmanagedType.BStr)] string file);

		/// <summary>
		/// DispId 101 equals 0x65, and SetSelChangedFlag at 102 equals 0x66.
		/// </summary>
		[DispId(101)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool IsSelChanged();

		[DispId(102)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SetSelChangedFlag(bool SelChanged);

		/// <summary>
		/// Both arguments are passed by ref, so callers must supply initialized variables, which
		/// receive the major and minor version.
		/// </summary>
		[DispId(103)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void GetVersion(ref short major, ref short minor);

		/// <summary>
		/// DispId 104 equals 0x68; DeleteMarked below uses 105, which is 0x69.
		/// </summary>
		[DispId(104)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void DeleteSel();

		[DispId(105)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void DeleteMarked();

		/// <summary>
		/// SaveFile (106, 0x6a) and LoadFile (107, 0x6b) take the path as a BSTR string.
		/// </summary>
		[DispId(106)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SaveFile([MarshalAs(UnmanagedType.BStr)] string file);

		[DispId(107)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void LoadFile([MarshalAs(UnmanagedType.BStr)] string file);

		/// <summary>
		/// Returns the node under the given point as a COM interface. A point over no node can
		/// yield null, so check the result before use.
		/// </summary>
		[DispId(108)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern afNode GetNodeAtPoint(float x, float y);

		/// <summary>
		/// Coordinates are floats, as in GetNodeAtPoint, and the result is an afLink interface
		/// pointer.
		/// </summary>
		[DispId(109)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern afLink GetLinkAtPoint(float x, float y);

		/// <summary>
		/// ItemSet picks all items (0), selected ones (1) or marked ones (2); the result is a
		/// stdole picture object.
		/// </summary>
		[DispId(110)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern stdole.StdPicture ExportPicture(ItemSetConstants ItemSet, bool IncludeBackColor, bool IncludeBackPic);

		/// <summary>
		/// The page is chosen by a short, the same type as the UndocMethod argument.
		/// </summary>
		[DispId(111)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void DisplayPropertyPage(short param);

		/// <summary>
		/// Copy takes the same ItemSet choice as ExportPicture and SaveMemory.
		/// </summary>
		[DispId(112)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Copy(ItemSetConstants ItemSet);

		/// <summary>
		/// Paste's flag picks whether the pasted items become the selection; CanPaste below returns
		/// a bool a caller can test first.
		/// </summary>
		[DispId(113)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Paste(bool SelectPastedItems);

		/// <summary>
		/// DispId 114 is 0x72 in _DAddFlow: 7 × 16 + 2 = 114.
		/// </summary>
		[DispId(114)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool CanPaste();

		[DispId(115)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void StartEdit();

		/// <summary>
		/// The rectangle is given as Left, Top, Width, Height rather than two corners, so Left 100
		/// and Width 50 span 100 to 150.
		/// </summary>
		[DispId(116)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void SelectRectangle(FilterConstants Filter, float Left, float Top, float Width, float Height);

		/// <summary>
		/// TypeZoom is a short code, not one of the enums in this library.
		/// </summary>
		[DispId(117)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void ZoomRectangle(short TypeZoom, float Left, float Top, float Width, float Height);

		/// <summary>
		/// Undo is 118 (0x76), Redo 119, CanUndo 120 (0x78) and CanRedo 121; each bool query pairs
		/// with the action of the same name.
		/// </summary>
		[DispId(118)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Undo();

		[DispId(119)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void Redo();

		[DispId(120)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool CanUndo();

		[DispId(121)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern bool CanRedo();

		/// <summary>
		/// DispId 122 equals 0x7a in _DAddFlow.
		/// </summary>
		[DispId(122)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void EndAction();

		/// <summary>
		/// DispId 123 equals 0x7b; the method takes a single short.
		/// </summary>
		[DispId(123)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void UndocMethod(short param);

		/// <summary>
		/// DispId 124 equals 0x7c in _DAddFlow.
		/// </summary>
		[DispId(124)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void DeActivate();

		/// <summary>
		/// BeginAction takes a short code and is paired with EndAction (DispId 122), so steps taken
		/// between the two calls are grouped.
		/// </summary>
		[DispId(125)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void BeginAction(short code);

		/// <summary>
		/// The handle is an OLE_HANDLE marshaled as a 32-bit int, so it holds a 32-bit value and
		/// pairs with the handle returned by SaveMemory.
		/// </summary>
		[DispId(126)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void LoadMemory([ComAliasName("stdole.OLE_HANDLE")] int hMem);

		/// <summary>
		/// The int return is an OLE_HANDLE for a memory block holding the chosen item set; it can
		/// be passed back to LoadMemory.
		/// </summary>
		[DispId(127)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: ComAliasName("stdole.OLE_HANDLE")]
		public virtual extern int SaveMemory(ItemSetConstants ItemSet);

		/// <summary>
		/// -552 matches the DispId _DAddFlow gives AboutBox, so calls through the class or the
		/// interface reach the same member.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void AboutBox();
	}

	/// <summary>
	/// Dispatch-only interface: calls go through IDispatch by DispId, so the DispIds here must
	/// match the control and member order does not matter.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("83B0E43F-D4EE-11d4-BEDF-BAB7F1EEA455")]
	public interface ILink
	{
		/// <summary>
		/// ILink's DispIds run from 40 to 44, apart from the control's numbers; they need only be
		/// unique within this interface.
		/// </summary>
		[DispId(40)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Reverse();

		/// <summary>
		/// EnsureVisible returns a bool result instead of returning nothing.
		/// </summary>
		[DispId(41)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		bool EnsureVisible();

		/// <summary>
		/// Creates a copy of this link joined to the given origin and destination nodes rather than
		/// to the link's current ones.
		/// </summary>
		[DispId(42)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		afLink Clone([MarshalAs(UnmanagedType.Interface)] afNode Org, [MarshalAs(UnmanagedType.Interface)] afNode Dst);

		/// <summary>
		/// title goes out as a BSTR and page as an int; INode.PropertyPage has the same shape at
		/// DispId 55.
		/// </summary>
		[DispId(43)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void PropertyPage([MarshalAs(UnmanagedType.BStr)] string title, int page);

		/// <summary>
		/// This Refresh uses DispId 44, not the stock -550 that the control's Refresh uses.
		/// </summary>
		[DispId(44)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Refresh();
	}

	/// <summary>
	/// DefaultMember("Item") with Item at DispId 0 makes Item the default member, the way INodes
	/// does it.
	/// </summary>
	[ComImport]
	[Guid("83B0E445-D4EE-11d4-BEDF-BAB7F1EEA455")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[DefaultMember("Item")]
	public interface ILinks : IEnumerable
	{
		/// <summary>
		/// Count has only a getter and no MethodImpl attribute, unlike the methods below.
		/// </summary>
		[DispId(1)]
		int Count { get; }

		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Clear();

		/// <summary>
		/// Index goes out as a VARIANT, so the caller may box any key type the control accepts.
		/// </summary>
		[DispId(0)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		afLink Item([MarshalAs(UnmanagedType.Struct)] object Index);

		/// <summary>
		/// Add takes only one node; the other end of the new link is not passed here.
		/// </summary>
		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		afLink Add([MarshalAs(UnmanagedType.Interface)] afNode nodx);

		/// <summary>
		/// Remove takes the same VARIANT index form as Item.
		/// </summary>
		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Remove([MarshalAs(UnmanagedType.Struct)] object Index);

		/// <summary>
		/// DispId -4 is the standard _NewEnum id. The custom marshaler wraps the COM IEnumVARIANT
		/// so foreach works on the collection.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		IEnumerator GetEnumerator();
	}

	/// <summary>
	/// Unlike ILinks, this interface has no DefaultMember attribute and exposes Item as an indexer
	/// instead of a method.
	/// </summary>
	[ComImport]
	[Guid("83B0E44B-D4EE-11d4-BEDF-BAB7F1EEA455")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface ILinkPoints : IEnumerable
	{
		/// <summary>
		/// Count has only a getter.
		/// </summary>
		[DispId(1)]
		int Count { get; }

		/// <summary>
		/// DispId 0 makes the indexer the default member, IndexerName("Item") gives it the CLR name
		/// Item, and the setter lets a point at a position be replaced.
		/// </summary>
		[DispId(0), IndexerName("Item")]
		afLinkPoint this[int Index] { [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface)] set; }

		/// <summary>
		/// Clear at DispId 2 matches ILinks.Clear's number, since each interface numbers its own
		/// members.
		/// </summary>
		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Clear();

		/// <summary>
		/// Unlike ILinks.Remove, which takes a VARIANT, link points are removed only by an int
		/// position.
		/// </summary>
		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Remove(int Index);

		/// <summary>
		/// Add takes the new point's coordinates and returns it as an afLinkPoint.
		/// </summary>
		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		afLinkPoint Add(float x, float y);

		/// <summary>
		/// Same _NewEnum wrapping as ILinks.GetEnumerator, so foreach works on link points too.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		IEnumerator GetEnumerator();
	}

	/// <summary>
	/// The GUID equals the one on the afNode coclass interface, which extends INode.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("83B0E43C-D4EE-11D4-BEDF-BAB7F1EEA455")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface INode
	{
		/// <summary>
		/// GetLinkedNode takes an afLink and returns an afNode, both as interface pointers.
		/// </summary>
		[DispId(52)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		afNode GetLinkedNode([MarshalAs(UnmanagedType.Interface)] afLink link);

		[DispId(53)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		bool EnsureVisible();

		/// <summary>
		/// Clone takes no arguments here, while ILink.Clone needs origin and destination nodes.
		/// </summary>
		[DispId(54)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		afNode Clone();

		/// <summary>
		/// Same signature as ILink.PropertyPage, but at DispId 55.
		/// </summary>
		[DispId(55)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void PropertyPage([MarshalAs(UnmanagedType.BStr)] string title, int page);

		/// <summary>
		/// DispId 56 closes INode's run of 52 to 56.
		/// </summary>
		[DispId(56)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Refresh();
	}
}
