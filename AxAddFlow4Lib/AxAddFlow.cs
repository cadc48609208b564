/*
 * Wraps an ActiveX diagram control in a Windows Forms host so .NET code can reach it through
 * properties, methods and events. The host first calls AttachInterfaces, which casts the hosted
 * object to its dispatch interface and stores it in ocx. CreateSink then hooks a multicaster onto
 * the control's event connection point, and DetachSink unhooks it. Property and method calls flow
 * out through ocx, nearly all behind a null check. Control events flow back in through the
 * multicaster to the internal RaiseOn methods, and from there to the public .NET events. ocx is
 * the one piece of state that almost every member depends on.
 */
namespace AxAddFlow4Lib{
	/// <summary>
	/// Hosts the diagram control with this class ID on the ActiveX host. The ocx field stays null
	/// until AttachInterfaces runs, and every member except BackColor throws
	/// InvalidActiveXStateException while it is null. Names that clash with Control members carry
	/// the Ctl prefix (properties) or the Event suffix (events). Colours cross as OLE colours and
	/// are System.Drawing.Color here.
	/// </summary>
	[
		System.ComponentModel.DesignTimeVisibleAttribute(true),
		System.Windows.Forms.AxHost.ClsidAttribute("{83b0e426-d4ee-11d4-bedf-bab7f1eea455}"),
		System.ComponentModel.DefaultEvent("MouseDownEvent")
	]
	public class AxAddFlow : ActiveX.AxHost{
		/// <summary>
		/// The control's dispatch interface. AttachInterfaces assigns it; a failed cast leaves it
		/// null.
		/// </summary>
		private AddFlow4Lib._DAddFlow ocx;
		/// <summary>
		/// Receives the control's events and forwards them to the RaiseOn methods below. It is
		/// created only in CreateSink.
		/// </summary>
		private AxAddFlowEventMulticaster eventMulticaster;
		/// <summary>
		/// The connection point registration for the event sink. DetachSink disconnects it.
		/// </summary>
		private ActiveX.AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// The GUID string must match the class ID attribute above. The host creates the control
		/// from this value.
		/// </summary>
		public AxAddFlow() : base("83b0e426-d4ee-11d4-bedf-bab7f1eea455") {
		}
		#region Component Properties

		/// <summary>
		/// Hidden stops the Windows Forms designer from writing this value into generated code.
		/// Anything the program needs here must be read or set in code after the control is
		/// attached, and the same holds for the other properties marked this way.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(1)
		]
		public virtual AddFlow4Lib.afNodes Nodes {
			// There is only a getter, so the wrapper offers no way to replace the collection
			// itself. Nodes, SelectedNode, SelectedLink, PointedNode, PointedLink, LastUserAction,
			// xScroll and yScroll are the getter-only properties of this class.
			get {
				// The member name and the access kind passed here go only into the exception. They
				// tell the caller which member was touched while ocx was still null, and whether
				// it was a read or a write.
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Nodes",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// The reference comes straight from the control on every read and nothing is
				// cached in the wrapper, so two reads make two calls across the interop boundary.
				return this.ocx.Nodes;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(2)
		]
		public virtual AddFlow4Lib.afNode SelectedNode {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectedNode",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// The result is passed back without any check. Whatever the control reports when
				// nothing is selected reaches the caller as is, so test it before use.
				return this.ocx.SelectedNode;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(3)
		]
		public virtual AddFlow4Lib.afLink SelectedLink {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectedLink",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelectedLink;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(4)
		]
		public virtual AddFlow4Lib.afNode PointedNode {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PointedNode",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// Like SelectedNode, this is read fresh from the control each time. The value
				// reflects the control's state at the moment of the call, not at the time of any
				// earlier event.
				return this.ocx.PointedNode;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(5)
		]
		public virtual AddFlow4Lib.afLink PointedLink {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PointedLink",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.PointedLink;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(6)
		]
		public virtual bool ReadOnly {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadOnly",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ReadOnly;
			}
			// The setter checks ocx before forwarding and keeps nothing on the host. Unlike
			// BackColor, a value cannot be assigned before the control is attached: such an
			// assignment throws instead of being held for later.
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadOnly",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ReadOnly = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(7)
		]
		public virtual bool Repaint {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Repaint",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Repaint;
			}
			set {
				// Like the other checked setters, this one throws before any value is sent, so a
				// failed assignment leaves the control unchanged.
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Repaint",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Repaint = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(8)
		]
		public virtual bool LogicalOnly {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LogicalOnly",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LogicalOnly;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LogicalOnly",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LogicalOnly = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(9)
		]
		public virtual AddFlow4Lib.LinkStyleConstants LinkStyle {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LinkStyle;
			}
			// The enum value is forwarded without a range check. C# lets any integer of the enum's
			// underlying type be cast to it, so an undefined value reaches the control unchanged.
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LinkStyle = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(10)
		]
		public virtual AddFlow4Lib.UserActionConstants LastUserAction {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastUserAction",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// The last user action can only be read here; the wrapper gives .NET code no way
				// to set it.
				return this.ocx.LastUserAction;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(11)
		]
		public virtual bool CanDrawLink {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanDrawLink",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.CanDrawLink;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanDrawLink",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.CanDrawLink = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(12)
		]
		public virtual AddFlow4Lib.EditModeConstants CtlEditMode {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlEditMode",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// The exception above names CtlEditMode, the wrapper's name, while the call itself
				// goes to the control's EditMode. Keep both strings in step if the property is
				// renamed.
				return this.ocx.EditMode;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlEditMode",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.EditMode = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(13)
		]
		public virtual AddFlow4Lib.ShowPropertyPagesConstants CtlShowPropertyPages {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlShowPropertyPages",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ShowPropertyPages;
			}
			set {
				// As with CtlEditMode, the wrapper name CtlShowPropertyPages maps to the control's
				// ShowPropertyPages. The Ctl prefix exists only on the .NET side.
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlShowPropertyPages",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ShowPropertyPages = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(14)
		]
		public virtual bool CanReflexLink {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanReflexLink",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.CanReflexLink;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanReflexLink",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.CanReflexLink = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(15)
		]
		public virtual AddFlow4Lib.AlignmentConstants Alignment {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Alignment",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Alignment;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Alignment",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Alignment = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(16)
		]
		public virtual AddFlow4Lib.ArrowConstants ArrowDst {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ArrowDst",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ArrowDst;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ArrowDst",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ArrowDst = value;
			}
		}

		/// <summary>
		/// Control's BackColor, kept on the host too and forwarded to the control as an OLE
		/// colour, as Font is in the editor wrapper.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(17)
		]
		public override System.Drawing.Color BackColor {
			// With ocx null, or with PropsValid returning false, the getter answers from
			// base.BackColor. For example, assigning Color.White before attachment and then
			// reading it back yields Color.White from the host rather than from the control.
			get {
				if ((ocx != null) && PropsValid())
					return ActiveX.AxHost.GetColorFromOleColor(this.ocx.BackColor);
				else
					return base.BackColor;
			}
			set {
				// Storing on the host first means the colour survives while ocx is null, and
				// base.BackColor then serves as the fallback that the getter reads.
				base.BackColor = value;
				// The colour is forwarded only once the control is attached. A colour set earlier
				// stays on the host, and nothing in this class pushes it to the control later.
				if (ocx != null)
					ocx.BackColor = ActiveX.AxHost.GetOleColorFromColor(value);
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(18)
		]
		public virtual System.Drawing.Color CtlForeColor {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlForeColor",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// The getter and setter must use matching conversions: GetColorFromOleColor on the
				// way in and GetOleColorFromColor on the way out. Otherwise a round trip would not
				// return the colour that was set.
				return ActiveX.AxHost.GetColorFromOleColor(this.ocx.ForeColor);
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlForeColor",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ForeColor = ActiveX.AxHost.GetOleColorFromColor(value);
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(19)
		]
		public virtual System.Drawing.Color DrawColor {
			// DrawColor has no host-side fallback, unlike BackColor, so reading it before
			// attachment throws even though both are colours.
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawColor",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return ActiveX.AxHost.GetColorFromOleColor(this.ocx.DrawColor);
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawColor",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.DrawColor = ActiveX.AxHost.GetOleColorFromColor(value);
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(20)
		]
		public virtual short DrawWidth {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawWidth",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.DrawWidth;
			}
			// DrawWidth is a short, so its range is -32768 to 32767. An int expression must be
			// cast before it is assigned, because C# rejects the implicit narrowing at compile
			// time.
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawWidth",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.DrawWidth = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(21)
		]
		public virtual AddFlow4Lib.ShapeConstants Shape {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Shape",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Shape;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Shape",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Shape = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(22)
		]
		public virtual bool Transparent {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Transparent",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Transparent;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Transparent",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Transparent = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(23)
		]
		public virtual AddFlow4Lib.EllipsisConstants Ellipsis {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Ellipsis",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Ellipsis;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Ellipsis",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Ellipsis = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(24)
		]
		public virtual AddFlow4Lib.HandleSizeConstants SelectionHandleSize {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectionHandleSize",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelectionHandleSize;
			}
			// SelectionHandleSize and LinkingHandleSize share one enum type, so a value read from
			// one can be assigned to the other directly without a cast.
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectionHandleSize",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SelectionHandleSize = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(25)
		]
		public virtual AddFlow4Lib.HandleSizeConstants LinkingHandleSize {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkingHandleSize",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LinkingHandleSize;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LinkingHandleSize",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LinkingHandleSize = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(26)
		]
		public virtual bool NoPrefix {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NoPrefix",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.NoPrefix;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NoPrefix",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.NoPrefix = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(27)
		]
		public virtual AddFlow4Lib.SelectActionConstants SelectAction {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectAction",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelectAction;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectAction",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SelectAction = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(28)
		]
		public virtual bool OrthogonalDynamic {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OrthogonalDynamic",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.OrthogonalDynamic;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OrthogonalDynamic",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.OrthogonalDynamic = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(29)
		]
		public virtual bool ShowGrid {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ShowGrid;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ShowGrid = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(30)
		]
		public virtual bool SnapToGrid {
			// The wrapper does not tie SnapToGrid or ShowGrid to xGrid or yGrid. Each is forwarded
			// on its own, so changing one here does not touch the others.
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SnapToGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SnapToGrid;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SnapToGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SnapToGrid = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(31)
		]
		public virtual int xGrid {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("xGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.xGrid;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("xGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.xGrid = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(32)
		]
		public virtual int yGrid {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.yGrid;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yGrid",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.yGrid = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(33)
		]
		public virtual AddFlow4Lib.MousePointerConstants MousePointer {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MousePointer",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.MousePointer;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MousePointer",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.MousePointer = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(34)
		]
		public virtual short xZoom {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("xZoom",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.xZoom;
			}
			// The grid spacings are int while the zoom factors are short. Code that assigns a grid
			// value to a zoom, for example xZoom = xGrid with xGrid at 120, needs an explicit
			// (short) cast.
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("xZoom",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.xZoom = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(35)
		]
		public virtual short yZoom {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yZoom",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.yZoom;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yZoom",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.yZoom = value;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(36)
		]
		public virtual int xScroll {
			// Like the selection properties, xScroll and yScroll are fetched from the control on
			// every read, and the wrapper has no setter for either.
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("xScroll",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.xScroll;
			}
		}

		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(37)
		]
		public virtual int yScroll {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("yScroll",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.yScroll;
			}
		}

		#endregion
		#region Events

		/// <summary>
		/// Events whose names clash with Control events carry the Event suffix. Events without
		/// arguments use EventHandler.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler ClickEvent;
		/// <summary>
		/// Synchronized makes the add and remove accessors lock on this wrapper instance, so
		/// handlers subscribed or removed from several threads do not overwrite one another.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler DblClick;
		/// <summary>
		/// Because of the DefaultEvent attribute on the class, double-clicking the control in the
		/// Windows Forms designer wires a handler to MouseDownEvent.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_MouseDownEventHandler MouseDownEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_MouseMoveEventHandler MouseMoveEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_MouseUpEventHandler MouseUpEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_KeyDownEventHandler KeyDownEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_KeyPressEventHandler KeyPressEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_KeyUpEventHandler KeyUpEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_ErrorEventHandler Error;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler Scroll;
		/// <summary>
		/// The af prefix keeps these focus events apart from Control.LostFocus and
		/// Control.GotFocus, which the host raises for its own window. The two pairs are separate
		/// events.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler afLostFocus;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler afGotFocus;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_BeforeEditEventHandler BeforeEdit;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_AfterEditEventHandler AfterEdit;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_AfterAddNodeEventHandler AfterAddNode;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_AfterAddLinkEventHandler AfterAddLink;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_BeforeAddNodeEventHandler BeforeAddNode;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event _DAddFlowEvents_BeforeAddLinkEventHandler BeforeAddLink;
		/// <summary>
		/// Events that take a plain EventHandler carry no details. A handler that needs details
		/// reads the control's properties, such as SelectedNode, when the event arrives.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler AfterResize;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler AfterMove;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler AfterStretch;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event System.EventHandler AfterSelect;

		#endregion
		#region Interface methods

		/// <summary>
		/// The changed flag is the control's own; IsChanged reads it back.
		/// </summary>
		public virtual void SetChangedFlag(bool changed){
			// This throws like the properties when ocx is null, with MethodInvoke as the access
			// kind.
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetChangedFlag",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetChangedFlag(changed);
		}

		public virtual bool IsChanged(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsChanged",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The result is held in a local and returned unchanged, and no state on the wrapper is
			// updated by this call.
			bool retVal =  (bool)this.ocx.IsChanged();
			return retVal;
		}

		public virtual void DeleteSel(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Which items DeleteSel and DeleteMarked remove is decided inside the control. The
			// wrapper only forwards the call and raises no event of its own around it.
			ocx.DeleteSel();
		}

		public virtual void DeleteMarked(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteMarked",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.DeleteMarked();
		}

		public virtual void SaveFile(string file){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveFile",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The path string is passed on unchanged, with no existence check, normalisation or
			// exception translation here, so file errors surface however the control reports them.
			ocx.SaveFile(file);
		}

		public virtual void LoadFile(string file){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LoadFile",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// References obtained earlier from Nodes or from the selection properties are not
			// refreshed by the wrapper, so read them again from the control after loading.
			ocx.LoadFile(file);
		}

		/// <summary>
		/// x and y are in the control's logical units (twips). Nothing (null) when no node is
		/// there.
		/// </summary>
		public virtual AddFlow4Lib.afNode GetNodeAtPoint(float x, float y){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetNodeAtPoint",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The explicit cast to afNode converts the interop result. A null result passes the
			// cast and comes back as null.
			AddFlow4Lib.afNode retVal =  (AddFlow4Lib.afNode)this.ocx.GetNodeAtPoint(x, y);
			return retVal;
		}

		public virtual void DisplayPropertyPage(short param){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayPropertyPage",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// param is forwarded as a short with no range check, and its meaning is set by the
			// control.
			ocx.DisplayPropertyPage(param);
		}
		#endregion

		/// <summary>
		/// Registers the multicaster as the event sink on the control's connection point for
		/// _DAddFlowEvents. The host runs this after AttachInterfaces. If setup throws, the
		/// exception is swallowed and no events are raised.
		/// </summary>
		protected override  void CreateSink(){
			// One try covers both steps. If creating the cookie fails, the multicaster still
			// exists but cookie stays null, and DetachSink later meets that null.
			try {
				eventMulticaster = new AxAddFlowEventMulticaster(this);
				// ocx is passed as the event source, so this line depends on AttachInterfaces
				// having set it first.
				cookie = new ActiveX.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(AddFlow4Lib._DAddFlowEvents));
			}
			catch(System.Exception ){
			}
		}

		/// <summary>
		/// Removes the event subscription created in CreateSink. Any exception is discarded.
		/// </summary>
		protected override  void DetachSink(){
			try{
				// If CreateSink never set cookie, this call throws NullReferenceException and the
				// catch absorbs it, so detaching without a prior connection has no visible effect.
				cookie.Disconnect();
			}
			catch(System.Exception ){
			}
		}

		/// <summary>
		/// Obtains the dispatch interface from the hosted control. If the cast fails, ocx stays
		/// null.
		/// </summary>
		protected override  void AttachInterfaces(){
			try{
				// ocx is assigned only when the cast succeeds, so it holds either a working
				// interface or null and is never half-set. All the null checks in this class rely
				// on that.
				this.ocx = (AddFlow4Lib._DAddFlow)(this.GetOcx());
			}
			catch(System.Exception ){
			}
		}

		/// <summary>
		/// Raise methods are internal and called only by the event multicaster, with this wrapper
		/// as sender. Handlers run synchronously, because the multicaster copies fields of e back
		/// to the control after the call.
		/// </summary>
		internal void RaiseOnClickEvent(object sender, System.EventArgs e){
			// With no subscriber the field is null and the call does nothing. With several
			// subscribers, the multicast delegate runs them in subscription order. If one throws,
			// the rest are skipped and the exception travels back to the multicaster.
			if (ClickEvent!= null) ClickEvent(sender, e);
		}

		internal void RaiseOnDblClick(object sender, System.EventArgs e){
			if (DblClick!= null) DblClick(sender, e);
		}

		internal void RaiseOnMouseDownEvent(object sender, _DAddFlowEvents_MouseDownEvent e){
			// The same event object e reaches each MouseDownEvent handler in turn, so a change one
			// handler makes to it is visible to the handlers that run after it.
			if (MouseDownEvent!= null) MouseDownEvent(sender, e);
		}

		internal void RaiseOnMouseMoveEvent(object sender, _DAddFlowEvents_MouseMoveEvent e){
			if (MouseMoveEvent!= null) MouseMoveEvent(sender, e);
		}

		internal void RaiseOnMouseUpEvent(object sender, _DAddFlowEvents_MouseUpEvent e){
			if (MouseUpEvent!= null) MouseUpEvent(sender, e);
		}

		internal void RaiseOnKeyDownEvent(object sender, _DAddFlowEvents_KeyDownEvent e){
			if (KeyDownEvent!= null) KeyDownEvent(sender, e);
		}

		internal void RaiseOnKeyPressEvent(object sender, _DAddFlowEvents_KeyPressEvent e){
			if (KeyPressEvent!= null) KeyPressEvent(sender, e);
		}

		internal void RaiseOnKeyUpEvent(object sender, _DAddFlowEvents_KeyUpEvent e){
			if (KeyUpEvent!= null) KeyUpEvent(sender, e);
		}

		internal void RaiseOnError(object sender, _DAddFlowEvents_ErrorEvent e){
			if (Error!= null) Error(sender, e);
		}

		/// <summary>
		/// Scroll passes plain EventArgs, so handlers that want the new offsets read xScroll and
		/// yScroll from this wrapper.
		/// </summary>
		internal void RaiseOnScroll(object sender, System.EventArgs e){
			if (Scroll!= null) Scroll(sender, e);
		}

		internal void RaiseOnafLostFocus(object sender, System.EventArgs e){
			if (afLostFocus!= null) afLostFocus(sender, e);
		}

		internal void RaiseOnafGotFocus(object sender, System.EventArgs e){
			if (afGotFocus!= null) afGotFocus(sender, e);
		}

		/// <summary>
		/// e is shared by all subscribed handlers. When several of them write the same field, the
		/// last handler to run decides the value left in it.
		/// </summary>
		internal void RaiseOnBeforeEdit(object sender, _DAddFlowEvents_BeforeEditEvent e){
			if (BeforeEdit!= null) BeforeEdit(sender, e);
		}

		internal void RaiseOnAfterEdit(object sender, _DAddFlowEvents_AfterEditEvent e){
			if (AfterEdit!= null) AfterEdit(sender, e);
		}

		internal void RaiseOnAfterAddNode(object sender, _DAddFlowEvents_AfterAddNodeEvent e){
			if (AfterAddNode!= null) AfterAddNode(sender, e);
		}

		internal void RaiseOnAfterAddLink(object sender, _DAddFlowEvents_AfterAddLinkEvent e){
			if (AfterAddLink!= null) AfterAddLink(sender, e);
		}

		internal void RaiseOnBeforeAddNode(object sender, _DAddFlowEvents_BeforeAddNodeEvent e){
			if (BeforeAddNode!= null) BeforeAddNode(sender, e);
		}

		internal void RaiseOnBeforeAddLink(object sender, _DAddFlowEvents_BeforeAddLinkEvent e){
			if (BeforeAddLink!= null) BeforeAddLink(sender, e);
		}

		internal void RaiseOnAfterResize(object sender, System.EventArgs e){
			if (AfterResize!= null) AfterResize(sender, e);
		}

		internal void RaiseOnAfterMove(object sender, System.EventArgs e){
			if (AfterMove!= null) AfterMove(sender, e);
		}

		internal void RaiseOnAfterStretch(object sender, System.EventArgs e){
			if (AfterStretch!= null) AfterStretch(sender, e);
		}

		internal void RaiseOnAfterSelect(object sender, System.EventArgs e){
			// As in the other raise methods, sender is passed through unchanged rather than
			// replaced with this.
			if (AfterSelect!= null) AfterSelect(sender, e);
		}
	}
}
