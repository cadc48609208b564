/*
 * Wraps an ActiveX code editor as a Windows Forms control on top of AxHost. AxHost creates the COM
 * object from the class ID passed to the base constructor. It then calls AttachInterfaces, which
 * casts the object to ICodeMax and stores it in ocx, and CreateSink, which connects an event
 * multicaster to the control's connection point. Nearly every property and method checks ocx and
 * forwards the call to it. Font, Enabled and Text also keep a copy in the base Control. Events
 * flow the other way: the control calls the multicaster, the multicaster calls the internal
 * RaiseOn methods here, and several of those hand a bool result back to it.
 */
namespace AxCodeMax{
	/// <summary>
	/// Hosts the editor control with this class ID through AxHost. The ocx field stays null until
	/// AttachInterfaces runs. Every member except Font, Enabled and Text throws
	/// InvalidActiveXStateException while it is null. Setting DefaultEvent to HScroll makes the
	/// designer wire that event when the control is double-clicked.
	/// </summary>
	[
		System.ComponentModel.DesignTimeVisibleAttribute(true),
		System.Windows.Forms.AxHost.ClsidAttribute("{ecedb941-ac41-11d2-ab20-000000000000}"),
		System.ComponentModel.DefaultProperty("ColorSyntax"),
		System.ComponentModel.DefaultEvent("HScroll")
	]
	public class AxCodeMax : ActiveX.AxHost{
		/// <summary>
		/// The typed COM interface of the hosted control. AttachInterfaces assigns it. A failed
		/// cast leaves it null, so later calls throw instead of failing inside COM.
		/// </summary>
		private CodeMax.ICodeMax ocx;
		/// <summary>
		/// Receives the control's COM events and forwards them to the RaiseOn methods below. It is
		/// created only in CreateSink.
		/// </summary>
		private AxCodeMaxEventMulticaster eventMulticaster;
		/// <summary>
		/// The connection point registration for the event sink. DetachSink disconnects it. It
		/// stays null if CreateSink failed before assigning it.
		/// </summary>
		private ActiveX.AxHost.ConnectionPointCookie cookie;

		/// <summary>
		/// The GUID string must match the class ID attribute above. AxHost creates the control from
		/// this value.
		/// </summary>
		public AxCodeMax() : base("ecedb941-ac41-11d2-ab20-000000000000") {
			// Lets the designer's About command reach the control's own AboutBox method. That call
			// throws if the control has not been created yet.
			SetAboutBoxDelegate(new ActiveX.AxHost.AboutBoxDelegate(this.AboutBox));
		}
		#region Component Properties

		/// <summary>
		/// Dispatch ID -512 is the standard OLE font property. The value crosses COM as an
		/// IFontDisp and is converted to and from System.Drawing.Font.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(-512),
		System.ComponentModel.Browsable(true),
		System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")
		]
		public override System.Drawing.Font Font {
			// Reads the control's font only when the control exists and AxHost reports its
			// properties as valid. Otherwise it returns the value kept by the base class.
			get {
				// PropsValid is an AxHost check. While it is false the control is not queried at
				// all, even if ocx is already set, and the value cached by the base Control is
				// returned.
				if ((ocx != null) && PropsValid())
					return ActiveX.AxHost.GetFontFromIFont(this.ocx.Font) ;
				else
					return base.Font;
			}
			set {
				// The base value is stored first, so a font set before the control exists is still
				// returned by the getter. It is not pushed to the control later by this setter.
				base.Font = value;
				// GetIFontFromFont turns the managed font into an OLE font object. The cast to
				// IFontDisp matches the declared type of the control's Font property, so the
				// assignment compiles against the interop interface.
				if (ocx != null)
					ocx.Font = (stdole.IFontDisp)ActiveX.AxHost.GetIFontFromFont(value);
			}
		}


		/// <summary>
		/// Dispatch ID -514 is the standard OLE Enabled property.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(-514),
		System.ComponentModel.Browsable(true)
		]
		public override bool Enabled {
			// Falls back to the base class while the control is absent or its properties are not
			// yet valid, so designers and layout code can read it safely.
			get {
				// Same double guard as Font. Both a live interface and valid properties are
				// required before the control's own flag is read.
				if ((ocx != null) && PropsValid())
					return ocx.Enabled ;
				else
					return base.Enabled;
			}
			set {
				// The Windows Forms enabled state is always updated. The control is updated only
				// when it already exists.
				base.Enabled = value;
				// Setting base.Enabled first lets the Windows Forms side raise its EnabledChanged
				// notification before the control's own flag is changed through COM.
				if (ocx != null)
					ocx.Enabled = value;
			}
		}


		/// <summary>
		/// Dispatch ID -515 is the standard OLE window-handle property. The handle is exposed as an
		/// int, so it is hidden from the property grid.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.ComponentModel.Browsable(false),
		System.Runtime.InteropServices.DispIdAttribute(-515),
		System.Runtime.InteropServices.ComAliasName("System.Int32")
		]
		public virtual int Window {
			get {
				// Unlike Font and Text, this property has no base fallback. Reading it before the
				// control exists throws.
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Window",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// The handle is returned exactly as the control reports it under dispatch ID -515.
				// There is no conversion to IntPtr here.
				return this.ocx.Window;
			}
		}


		/// <summary>
		/// Dispatch ID -517 is the standard OLE Text property, which holds the editor's whole
		/// buffer.
		/// </summary>
		[
		System.ComponentModel.Browsable(true),
		System.Runtime.InteropServices.DispIdAttribute(-517),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public override string Text {
			// Returns the base text until the control exists and its properties are valid. Text
			// assigned earlier is therefore readable, but the buffer is not filled from it by this
			// getter.
			get {
				// When both conditions hold, the whole buffer comes back from the control as one
				// string. Each read fetches it again through COM.
				if ((ocx != null) && PropsValid())
					return ocx.Text ;
				else
					return base.Text;
			}
			set {
				// The text is stored on the base control first. It then reaches the editor only if
				// the control exists at that moment.
				base.Text = value;
				// Assigning base.Text first also raises the Windows Forms TextChanged
				// notification, when the value differs, before the editor buffer is replaced.
				if (ocx != null)
					ocx.Text = value;
			}
		}

		/// <summary>
		/// The control's own properties start at dispatch ID 0. Each one is hidden from designer
		/// serialization, so nothing is written to form code, and every access needs a live
		/// control.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(0)
		]
		public virtual bool ColorSyntax {
			get {
				// Reading or writing any editor property before the handle and interface exist
				// throws an AxHost state exception. The exception names the property and the
				// access kind.
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ColorSyntax",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				// Nothing is cached on the wrapper side, so the value is whatever the control
				// reports at the moment of the read.
				return this.ocx.ColorSyntax;
			}
			// The setter repeats the null check with PropertySet as the invoke kind. A caught
			// InvalidActiveXStateException therefore tells a write apart from a read that came too
			// early.
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ColorSyntax",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ColorSyntax = value;
			}
		}

		/// <summary>
		/// Like every editor property from here on, this one has no local storage. Each read or
		/// write is one COM call, and a value assigned before AttachInterfaces has set ocx is not
		/// queued but throws.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(1),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool DisplayWhitespace {
			// Unlike Font, Enabled and Text, these accessors test only ocx and not PropsValid. As
			// soon as the interface is attached they reach the control.
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayWhitespace",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.DisplayWhitespace;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayWhitespace",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.DisplayWhitespace = value;
			}
		}

		/// <summary>
		/// All members here are virtual, so a derived class can override one to add checks or
		/// caching. The internal RaiseOn methods at the end are not virtual.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(2),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool ExpandTabs {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExpandTabs",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ExpandTabs;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExpandTabs",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ExpandTabs = value;
			}
		}

		/// <summary>
		/// Because designer serialization is hidden, a value chosen in the property grid is not
		/// written to form code. Code that needs this setting must assign it after the control has
		/// been created.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(3)
		]
		public virtual bool SmoothScrolling {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SmoothScrolling",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SmoothScrolling;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SmoothScrolling",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SmoothScrolling = value;
			}
		}

		/// <summary>
		/// The flag is stored only in the control. The base Control has no matching state that
		/// would keep a value if the control is recreated.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(4),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool ReadOnly {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadOnly",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ReadOnly;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadOnly",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ReadOnly = value;
			}
		}

		/// <summary>
		/// The dispatch ID ties this wrapper property to the member of the same ID in the control's
		/// type library. Changing the number would point it at a different member.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(5),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool LineToolTips {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineToolTips",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LineToolTips;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineToolTips",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LineToolTips = value;
			}
		}

		/// <summary>
		/// The value goes to the control unchanged. The wrapper does not compare it with the
		/// current value, so setting the same value again still makes a COM call.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(6),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool DisplayLeftMargin {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayLeftMargin",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.DisplayLeftMargin;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisplayLeftMargin",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.DisplayLeftMargin = value;
			}
		}

		/// <summary>
		/// Reads and writes go through the typed ICodeMax interface, so the compiler checks the
		/// bool type of the value before the call reaches COM.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(7),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool EnableColumnSel {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableColumnSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.EnableColumnSel;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableColumnSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.EnableColumnSel = value;
			}
		}

		/// <summary>
		/// The getter and setter are independent COM calls. A read made right after a write returns
		/// whatever the control then reports, not a value remembered here.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(8),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool EnableDragDrop {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDragDrop",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.EnableDragDrop;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDragDrop",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.EnableDragDrop = value;
			}
		}

		/// <summary>
		/// As with the other flags, a write made before the control exists throws instead of being
		/// deferred, so form code must order its setup after creation.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(9),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool Overtype {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Overtype",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Overtype;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Overtype",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Overtype = value;
			}
		}

		/// <summary>
		/// A plain pass-through. The search methods do not read this value on the wrapper side;
		/// only the control uses it.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(10),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool SearchCaseSensitive {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchCaseSensitive",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SearchCaseSensitive;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchCaseSensitive",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SearchCaseSensitive = value;
			}
		}

		/// <summary>
		/// Stored only inside the control, in the same way as the other search options.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(11),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool ReplacePreserveCase {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReplacePreserveCase",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ReplacePreserveCase;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReplacePreserveCase",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ReplacePreserveCase = value;
			}
		}

		/// <summary>
		/// Dispatch IDs 10, 11 and 12 sit next to each other in the control's interface. Each maps
		/// to its own property here.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(12),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool SearchWholeWord {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchWholeWord",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SearchWholeWord;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchWholeWord",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SearchWholeWord = value;
			}
		}

		/// <summary>
		/// The flag can be both read and written. Writing it changes only the control's value; the
		/// wrapper keeps no copy.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(13),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool Modified {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Modified;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modified",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Modified = value;
			}
		}

		/// <summary>
		/// Forwarded as given. This wrapper does not change line endings in Text or in the strings
		/// passed to InsertText.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(14),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool EnableCRLF {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableCRLF",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.EnableCRLF;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableCRLF",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.EnableCRLF = value;
			}
		}

		/// <summary>
		/// A bool forwarded unchanged. Any effect on other controls or on stored settings comes
		/// from the control, not from this class.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(15),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool GlobalProps {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GlobalProps",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.GlobalProps;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GlobalProps",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.GlobalProps = value;
			}
		}

		/// <summary>
		/// Forwarded only to the control. It does not touch the HScroll and VScroll events, which
		/// are raised by the control through the multicaster.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(16),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool VScrollVisible {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VScrollVisible",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.VScrollVisible;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VScrollVisible",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.VScrollVisible = value;
			}
		}

		/// <summary>
		/// Mirrors VScrollVisible with the next dispatch ID, and follows the same pass-through
		/// rules.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(17),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool HScrollVisible {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HScrollVisible",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.HScrollVisible;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HScrollVisible",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.HScrollVisible = value;
			}
		}

		/// <summary>
		/// Each splitter flag has its own dispatch ID. VSplitterPos and HSplitterPos below are
		/// separate properties with their own IDs.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(18),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool EnableVSplitter {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableVSplitter",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.EnableVSplitter;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableVSplitter",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.EnableVSplitter = value;
			}
		}

		/// <summary>
		/// Passed straight to the control with no check against ViewCount or the current split.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(19),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual bool EnableHSplitter {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableHSplitter",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.EnableHSplitter;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableHSplitter",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.EnableHSplitter = value;
			}
		}

		/// <summary>
		/// The string goes to COM unchanged, null included. This wrapper does not validate the name
		/// against any list.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(20)
		]
		public virtual string Language {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Language",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.Language;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Language",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.Language = value;
			}
		}

		/// <summary>
		/// No range check is made here. A zero or negative size reaches the control exactly as
		/// given.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(21)
		]
		public virtual int TabSize {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TabSize",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.TabSize;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TabSize",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.TabSize = value;
			}
		}

		/// <summary>
		/// The line index passes unchecked. Because there is no caching, reading it right after a
		/// write shows whatever line the control settled on.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(22)
		]
		public virtual int TopIndex {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopIndex",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.TopIndex;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TopIndex",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.TopIndex = value;
			}
		}

		/// <summary>
		/// An int passed as is. The wrapper does not clear or trim the undo history itself when the
		/// limit changes.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(23),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int UndoLimit {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UndoLimit",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.UndoLimit;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UndoLimit",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.UndoLimit = value;
			}
		}

		/// <summary>
		/// An index passed unchecked. ViewCount reports how many views the control has, but nothing
		/// here compares the two.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(24),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int CurrentView {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentView",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.CurrentView;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentView",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.CurrentView = value;
			}
		}

		/// <summary>
		/// This property and LineCount are read-only here. There is no setter, so assignments fail
		/// at compile time.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(25),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int TextLength {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextLength",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.TextLength;
			}
		}

		/// <summary>
		/// A separate dispatch ID from TextLength. The control reports the two lengths
		/// independently, and this wrapper does not convert between them.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(103),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int TextLengthLogical {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TextLengthLogical",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.TextLengthLogical;
			}
		}

		/// <summary>
		/// Each read is a COM call. A loop written as i &lt; LineCount queries the control on every
		/// pass, and reading it once into a local avoids that if no lines are added or removed
		/// inside the loop.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(26),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int LineCount {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineCount",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LineCount;
			}
		}

		/// <summary>
		/// The string is returned exactly as the control gives it. It is not trimmed, and an empty
		/// or null result is passed back unchanged.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(27)
		]
		public virtual string CurrentWord {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentWord",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.CurrentWord;
			}
		}

		/// <summary>
		/// Read separately from CurrentWord. If the buffer changes between the two reads, they may
		/// describe different words.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(28),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int CurrentWordLength {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentWordLength",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.CurrentWordLength;
			}
		}

		/// <summary>
		/// The logical counterpart of CurrentWordLength. GetWordLength chooses between the two
		/// forms with its bLogical flag.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(105)
		]
		public virtual int CurrentWordLengthLogical {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentWordLengthLogical",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.CurrentWordLengthLogical;
			}
		}

		/// <summary>
		/// C# lets any integer be cast to an enum, so a value outside cmAutoIndentMode's named
		/// members compiles and is forwarded. The control decides what to do with it.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(29)
		]
		public virtual CodeMax.cmAutoIndentMode AutoIndentMode {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoIndentMode",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.AutoIndentMode;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoIndentMode",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.AutoIndentMode = value;
			}
		}

		/// <summary>
		/// Read-only here. The count is fetched from the control on each read.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(30),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)
		]
		public virtual int ViewCount {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ViewCount",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ViewCount;
			}
		}

		/// <summary>
		/// An int passed unchecked. Setting it does not also set EnableVSplitter.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(31)
		]
		public virtual int VSplitterPos {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VSplitterPos",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.VSplitterPos;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VSplitterPos",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.VSplitterPos = value;
			}
		}

		/// <summary>
		/// Same rules as VSplitterPos, with dispatch ID 32.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(32)
		]
		public virtual int HSplitterPos {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HSplitterPos",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.HSplitterPos;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HSplitterPos",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.HSplitterPos = value;
			}
		}

		/// <summary>
		/// The search string is stored in the control. Null is forwarded as given and not replaced
		/// with an empty string.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(33)
		]
		public virtual string FindText {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindText",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.FindText;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindText",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.FindText = value;
			}
		}

		/// <summary>
		/// Stored in the control next to FindText. The wrapper does not link or validate the two
		/// strings.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(34)
		]
		public virtual string ReplText {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReplText",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ReplText;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReplText",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ReplText = value;
			}
		}

		/// <summary>
		/// Dispatch IDs need not be contiguous. This one is 87 after 34 above, and each number must
		/// stay as the type library defines it.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(87)
		]
		public virtual bool LineNumbering {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNumbering",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LineNumbering;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNumbering",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LineNumbering = value;
			}
		}

		/// <summary>
		/// The starting number passes unchecked, so zero or negative values reach the control as
		/// given.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(88)
		]
		public virtual int LineNumberStart {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNumberStart",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LineNumberStart;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNumberStart",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LineNumberStart = value;
			}
		}

		/// <summary>
		/// Enum-typed like AutoIndentMode. Values outside the named members can be cast and
		/// forwarded.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(89)
		]
		public virtual CodeMax.cmLineNumStyle LineNumberStyle {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNumberStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.LineNumberStyle;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LineNumberStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.LineNumberStyle = value;
			}
		}

		/// <summary>
		/// Reading returns the selected text from the control. Writing passes the new string
		/// straight through, and the selection range is changed only by the control.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(74)
		]
		public virtual string SelText {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelText",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelText;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelText",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SelText = value;
			}
		}

		/// <summary>
		/// A bool at dispatch ID 75. Like the other options it is stored only in the control.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(75)
		]
		public virtual bool SelBounds {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelBounds",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelBounds;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelBounds",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SelBounds = value;
			}
		}

		/// <summary>
		/// Only a flag held by the control. The wrapper never compiles or checks FindText as a
		/// regular expression.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(78)
		]
		public virtual bool SearchRegExp {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchRegExp",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SearchRegExp;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchRegExp",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.SearchRegExp = value;
			}
		}

		/// <summary>
		/// Forwarded to the control. The base Control has no selection state of its own to keep in
		/// step.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(91)
		]
		public virtual bool HideSel {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HideSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.HideSel;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HideSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.HideSel = value;
			}
		}

		/// <summary>
		/// A line index passed unchecked both ways. The control decides what an out-of-range or
		/// negative value means.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(92)
		]
		public virtual int HighlightedLine {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightedLine",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.HighlightedLine;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HighlightedLine",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.HighlightedLine = value;
			}
		}

		/// <summary>
		/// A flag held by the control. The wrapper never changes the case of strings itself.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(93)
		]
		public virtual bool NormalizeCase {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NormalizeCase",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.NormalizeCase;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NormalizeCase",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.NormalizeCase = value;
			}
		}

		/// <summary>
		/// A bool at dispatch ID 96, separate from the Overtype flag at 9 and from the
		/// OvertypeChange event.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(96)
		]
		public virtual bool OvertypeCaret {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OvertypeCaret",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.OvertypeCaret;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OvertypeCaret",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.OvertypeCaret = value;
			}
		}

		/// <summary>
		/// Holds a raw unsigned handle value with no conversion to or from IntPtr. As far as this
		/// wrapper goes, it is independent of ImageList at dispatch ID 100.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(99)
		]
		public virtual uint hImageList {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hImageList",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.hImageList;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hImageList",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.hImageList = value;
			}
		}

		/// <summary>
		/// Declared as object, so the compiler accepts any value. The type the control actually
		/// accepts is checked only on the COM side when the call runs.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(100)
		]
		public virtual object ImageList {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImageList",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.ImageList;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ImageList",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.ImageList = value;
			}
		}

		/// <summary>
		/// SelLength and SelLengthLogical are read-only. The selection itself is changed through
		/// SetSel, SelectLine or SelText.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(108)
		]
		public virtual int SelLength {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelLength",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelLength;
			}
		}

		/// <summary>
		/// Separate from SelLength at dispatch ID 108. Each is a fresh COM read.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(109)
		]
		public virtual int SelLengthLogical {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelLengthLogical",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.SelLengthLogical;
			}
		}

		/// <summary>
		/// An enum from the control's type library, not the Windows Forms BorderStyle. The two are
		/// not interchangeable without an explicit cast.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(110)
		]
		public virtual CodeMax.cmBorderStyle BorderStyle {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.BorderStyle;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.BorderStyle = value;
			}
		}

		/// <summary>
		/// Dispatch ID 111 is the control's own window handle, separate from Window (-515). It is
		/// hidden from the property grid for the same reason.
		/// </summary>
		[
		System.Runtime.InteropServices.DispIdAttribute(111),
		System.Runtime.InteropServices.ComAliasName("System.Int32"),
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.ComponentModel.Browsable(false)
		]
		public virtual int hWnd {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWnd",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.hWnd;
			}
		}

		/// <summary>
		/// The value is forwarded unchanged. Its effect on keyboard handling is decided by the
		/// control.
		/// </summary>
		[
		System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),
		System.Runtime.InteropServices.DispIdAttribute(112)
		]
		public virtual bool StealKeys {
			get {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StealKeys",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				return this.ocx.StealKeys;
			}
			set {
				if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StealKeys",System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				this.ocx.StealKeys = value;
			}
		}
		#endregion

		#region Component Events
		/// <summary>
		/// Synchronized add and remove accessors lock on this instance. Subscribing from several
		/// threads therefore cannot lose handlers. Raising the events does not take that lock.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_ChangeEventHandler Change;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_HScrollEventHandler HScroll;
		/// <summary>
		/// Each event keeps its handlers in a compiler-generated delegate field. The RaiseOn
		/// methods below read that field by the event's name.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_VScrollEventHandler VScroll;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_SelChangeEventHandler SelChange;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_ViewChangeEventHandler ViewChange;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_ModifiedChangeEventHandler ModifiedChange;
		/// <summary>
		/// This delegate type returns bool. Events with such delegates are raised through the bool
		/// RaiseOn methods, and the others through the void ones.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_ShowPropsEventHandler ShowProps;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_PropsChangeEventHandler PropsChange;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_CreateEventHandler Create;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_DestroyEventHandler Destroy;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_SetFocusEventHandler SetFocus;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_KillFocusEventHandler KillFocus;
		/// <summary>
		/// Named ClickEvent rather than Click so it does not hide the inherited Control.Click
		/// event. The Key, Mouse and DeleteLine events are suffixed for the same reason.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_ClickEventHandler ClickEvent;
		/// <summary>
		/// Keeps the control's name. Control declares DoubleClick, not DblClick, so there is no
		/// clash and no suffix is needed.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_DblClickEventHandler DblClick;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_RDblClickEventHandler RDblClick;
		/// <summary>
		/// C# is case sensitive, so an event named Return does not collide with the return keyword.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_ReturnEventHandler Return;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_RClickEventHandler RClick;
		/// <summary>
		/// This class also declares a DeleteLine method, and C# does not allow an event and a
		/// method with the same name in one class.
		/// </summary>
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_DeleteLineEventHandler DeleteLineEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_CmdFailureEventHandler CmdFailure;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_RegisteredCmdEventHandler RegisteredCmd;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_KeyDownEventHandler KeyDownEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_KeyUpEventHandler KeyUpEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_KeyPressEventHandler KeyPressEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_MouseDownEventHandler MouseDownEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_MouseMoveEventHandler MouseMoveEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_MouseUpEventHandler MouseUpEvent;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_OvertypeChangeEventHandler OvertypeChange;
		[method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] 
		public event ICodeMaxEvents_FindWrappedEventHandler FindWrapped;

		#endregion
		#region Interface methods

		/// <summary>
		/// Stores one integer per line inside the control. GetItemData reads it back. The line
		/// index is passed unchecked.
		/// </summary>
		public virtual void SetItemData(int lLine, int lData){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetItemData",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetItemData(lLine, lData);
		}

		/// <summary>
		/// Reads the integer stored for the line by SetItemData. A line that was never set returns
		/// whatever the control reports for it.
		/// </summary>
		public virtual int GetItemData(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetItemData",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			int retVal =  (int)this.ocx.GetItemData(lLine);
			return retVal;
		}

		/// <summary>
		/// The style is a plain int forwarded unchanged. GetLineStyle reads it back for the same
		/// line index.
		/// </summary>
		public virtual void SetLineStyle(int lLine, int lStyle){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetLineStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetLineStyle(lLine, lStyle);
		}

		/// <summary>
		/// Returns the value held by the control, with no mapping onto any enum.
		/// </summary>
		public virtual int GetLineStyle(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLineStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			int retVal =  (int)this.ocx.GetLineStyle(lLine);
			return retVal;
		}

		/// <summary>
		/// Sets or clears the mark for one line. SetAllBookmarks and GetAllBookmarks work on the
		/// whole set in one call.
		/// </summary>
		public virtual void SetBookmark(int lLine, bool bVal){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetBookmark",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetBookmark(lLine, bVal);
		}

		/// <summary>
		/// A single COM query per line. Checking many lines this way makes one call each, while
		/// GetAllBookmarks returns them all at once.
		/// </summary>
		public virtual bool GetBookmark(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetBookmark",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			bool retVal =  (bool)this.ocx.GetBookmark(lLine);
			return retVal;
		}

		/// <summary>
		/// The array is passed by reference because the COM signature takes a SAFEARRAY by
		/// reference. The control may replace the array the caller passed.
		/// </summary>
		public virtual void SetAllBookmarks(ref System.Array lines){
			// System.Array accepts any element type at compile time. The element type the control
			// accepts is checked only when the array is marshalled.
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetAllBookmarks",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetAllBookmarks(ref lines);
		}

		/// <summary>
		/// The control fills and returns a new array of bookmarked lines. The caller's variable is
		/// always overwritten when the call succeeds.
		/// </summary>
		public virtual void GetAllBookmarks(out System.Array lines){
			// When ocx is null the guard throws before lines is assigned. C# allows this because
			// the method leaves by an exception.
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAllBookmarks",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.GetAllBookmarks(out lines);
		}

		/// <summary>
		/// Maps a character position to a rectangle. The result is returned as the control's Rect
		/// type, not as a System.Drawing rectangle.
		/// </summary>
		public virtual CodeMax.Rect PosFromChar(CodeMax.Position pPos){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PosFromChar",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The Position argument is the control's own type, built by the caller. No coordinate
			// conversion is done on the result.
			CodeMax.Rect retVal =  (CodeMax.Rect)this.ocx.PosFromChar(pPos);
			return retVal;
		}

		/// <summary>
		/// Sets the flag for one line, with the line index unchecked. GetDivider reads back the
		/// same flag.
		/// </summary>
		public virtual void SetDivider(int lLine, bool bVal){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDivider",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetDivider(lLine, bVal);
		}

		/// <summary>
		/// Returns the per-line flag from the control.
		/// </summary>
		public virtual bool GetDivider(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDivider",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			bool retVal =  (bool)this.ocx.GetDivider(lLine);
			return retVal;
		}

		/// <summary>
		/// A single byte carries the margin image selection for the line. Its meaning comes from
		/// the control and the image list set through ImageList or hImageList.
		/// </summary>
		public virtual void SetMarginImages(int lLine, byte byImages){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetMarginImages",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The byte type limits values to 0 to 255. A caller narrowing a larger int must do so
			// itself; for example, (byte)300 in an unchecked context is 44.
			ocx.SetMarginImages(lLine, byImages);
		}

		/// <summary>
		/// Returns the same byte stored by SetMarginImages for that line, as the control reports
		/// it.
		/// </summary>
		public virtual byte GetMarginImages(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMarginImages",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			byte retVal =  (byte)this.ocx.GetMarginImages(lLine);
			return retVal;
		}

		/// <summary>
		/// Adds nothing beyond the ocx check. The dialog itself is shown by the control.
		/// </summary>
		public virtual void AboutBox(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.AboutBox();
		}

		/// <summary>
		/// The device context handle is passed as an int, unchanged. The flags go to the control as
		/// given.
		/// </summary>
		public virtual void PrintContents(int hDC, int lFlags){
			// Both values cross as ints. A handle from Graphics.GetHdc has to be converted by the
			// caller, and released by the caller after the call returns.
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintContents",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.PrintContents(hDC, lFlags);
		}

		/// <summary>
		/// Line and column are forwarded unchanged, with no bounds check on the wrapper side.
		/// </summary>
		public virtual void SetCaretPos(int lLine, int lCol){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetCaretPos",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetCaretPos(lLine, lCol);
		}

		/// <summary>
		/// Converts between view columns and buffer columns for one line. BufferColToViewCol below
		/// is the reverse mapping.
		/// </summary>
		public virtual int ViewColToBufferCol(int lLine, int lViewCol){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ViewColToBufferCol",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			int retVal =  (int)this.ocx.ViewColToBufferCol(lLine, lViewCol);
			return retVal;
		}

		/// <summary>
		/// The reverse of ViewColToBufferCol for the same line. Converting one way and then back is
		/// expected to return the starting column only if the control maps them one to one.
		/// </summary>
		public virtual int BufferColToViewCol(int lLine, int lBuffCol){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BufferColToViewCol",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			int retVal =  (int)this.ocx.BufferColToViewCol(lLine, lBuffCol);
			return retVal;
		}

		/// <summary>
		/// Takes the control's Position type. The word returned is whatever the control finds
		/// there, possibly empty.
		/// </summary>
		public virtual string GetWord(CodeMax.Position pos){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetWord",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			string retVal =  (string)this.ocx.GetWord(pos);
			return retVal;
		}

		/// <summary>
		/// bLogical picks the logical or plain length in one call, instead of reading the two
		/// CurrentWordLength properties.
		/// </summary>
		public virtual int GetWordLength(CodeMax.Position pos, bool bLogical){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetWordLength",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			int retVal =  (int)this.ocx.GetWordLength(pos, bLogical);
			return retVal;
		}

		/// <summary>
		/// Takes an explicit view index, unlike the TopIndex property, which uses CurrentView.
		/// </summary>
		public virtual int GetTopIndex(int lView){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTopIndex",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			int retVal =  (int)this.ocx.GetTopIndex(lView);
			return retVal;
		}

		/// <summary>
		/// Writes the value that GetTopIndex reads for the same view index. Both indexes pass
		/// unchecked.
		/// </summary>
		public virtual void SetTopIndex(int lView, int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetTopIndex",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetTopIndex(lView, lLine);
		}

		/// <summary>
		/// The bNormalized flag is forwarded. The control decides how the returned range is
		/// ordered.
		/// </summary>
		public virtual CodeMax.Range GetSel(bool bNormalized){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// GetSel and SetSel both use the control's Range type. A range read here can be passed
			// straight back to SetSel to restore a selection.
			CodeMax.Range retVal =  (CodeMax.Range)this.ocx.GetSel(bNormalized);
			return retVal;
		}

		/// <summary>
		/// bMakeVisible is forwarded as given. The range is not normalized or checked here.
		/// </summary>
		public virtual void SetSel(CodeMax.Range sel, bool bMakeVisible){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.SetSel(sel, bMakeVisible);
		}

		/// <summary>
		/// The coordinates are client coordinates of the control, not screen coordinates.
		/// </summary>
		public virtual CodeMax.Position GetSelFromPoint(int lxClientPos, int lyClientPos){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSelFromPoint",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// A position from a MouseEventArgs raised on this control is already in client
			// coordinates. Cursor.Position must first go through PointToClient.
			CodeMax.Position retVal =  (CodeMax.Position)this.ocx.GetSelFromPoint(lxClientPos, lyClientPos);
			return retVal;
		}

		public virtual int GetVisibleLineCount(int lView, bool bFullyVisible){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVisibleLineCount",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Both arguments pass unchanged. lView is the same kind of view index that GetTopIndex
			// takes.
			int retVal =  (int)this.ocx.GetVisibleLineCount(lView, bFullyVisible);
			return retVal;
		}

		public virtual string GetLine(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLine",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The line index is unchecked here. The text comes back as the control returns it.
			string retVal =  (string)this.ocx.GetLine(lLine);
			return retVal;
		}

		public virtual int GetLineLength(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLineLength",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// A separate COM call from GetLine. Reading a line and its length costs two round
			// trips.
			int retVal =  (int)this.ocx.GetLineLength(lLine);
			return retVal;
		}

		/// <summary>
		/// Takes a raw unsigned color value, while GetColor returns a System.Drawing.Color
		/// converted from an OLE color. A value read with GetColor must be turned back into an OLE
		/// color before it is passed here.
		/// </summary>
		public virtual void SetColor(CodeMax.cmColorItem lColorItem, uint crColor){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetColor",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// To set pure blue, pass 0x00FF0000, since the OLE layout is 0x00BBGGRR.
			// ColorTranslator.ToOle(Color.Blue) gives the same number, which must then be cast to
			// uint.
			ocx.SetColor(lColorItem, crColor);
		}

		public virtual System.Drawing.Color GetColor(CodeMax.cmColorItem lColorItem){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetColor",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The cast matches the uint the interop signature returns, and it happens before the
			// conversion below.
			uint retVal =  (uint)this.ocx.GetColor(lColorItem);
			// Converts the control's OLE color to a managed color. For example, 0x000000FF becomes
			// red, because OLE colors store the red byte lowest.
			return ActiveX.AxHost.GetColorFromOleColor(retVal);
		}

		public virtual void OpenFile(string strFileName){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenFile",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The path goes to the control as given. If the control reports failure through its
			// HRESULT, interop turns it into an exception here, because there is no return value
			// to check.
			ocx.OpenFile(strFileName);
		}

		/// <summary>
		/// bClearUndo is forwarded, so saving can also discard undo history.
		/// </summary>
		public virtual void SaveFile(string strFileName, bool bClearUndo){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SaveFile",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Path and flag are both forwarded unchanged. Failure reporting follows the same
			// HRESULT rule as OpenFile.
			ocx.SaveFile(strFileName, bClearUndo);
		}

		public virtual void InsertFile(string strFileName, CodeMax.Position insertPos){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertFile",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Inserts a file's contents at a Position built by the caller. The path is not checked
			// on this side.
			ocx.InsertFile(strFileName, insertPos);
		}

		public virtual void InsertText(string strText, CodeMax.Position insertPos){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertText",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Text goes in at the given Position. Unlike AddText, the caller chooses the location.
			ocx.InsertText(strText, insertPos);
		}

		public virtual void ReplaceText(string strText, CodeMax.Range range){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReplaceText",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Replaces the given Range with strText. An empty string is forwarded as is.
			ocx.ReplaceText(strText, range);
		}

		/// <summary>
		/// Besides the hit-test code, this returns through plView the index of the view under the
		/// point.
		/// </summary>
		public virtual CodeMax.cmHitTestCode HitTest(int lxClientPos, int lyClientPos, 
			out int plView){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HitTest",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Uses the same client coordinates as GetSelFromPoint. plView is filled by the COM
			// call itself.
			CodeMax.cmHitTestCode retVal =  (CodeMax.cmHitTestCode)this.ocx.HitTest(lxClientPos, lyClientPos, out plView);
			return retVal;
		}

		public virtual void AddText(string strText){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddText",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Takes no position argument, so where the text lands is decided by the control. Use
			// InsertText to choose a location.
			ocx.AddText(strText);
		}

		public virtual void DeleteLine(int lLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteLine",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The line index passes unchecked. The matching notification is the DeleteLineEvent
			// event, raised by the control.
			ocx.DeleteLine(lLine);
		}

		public virtual void InsertLine(int lLine, string strLine){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InsertLine",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Inserts strLine at the given index. Neither the index nor the string is validated
			// here.
			ocx.InsertLine(lLine, strLine);
		}

		public virtual void SelectLine(int lLine, bool bMakeVisible){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectLine",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Selects one whole line. bMakeVisible is forwarded as in SetSel.
			ocx.SelectLine(lLine, bMakeVisible);
		}

		public virtual void DeleteSel(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Acts on the control's current selection. No range is passed, so GetSel shows what it
			// will remove.
			ocx.DeleteSel();
		}

		public virtual void ReplaceSel(string strText){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReplaceSel",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Replaces the current selection with strText, again without a range argument.
			ocx.ReplaceSel(strText);
		}

		/// <summary>
		/// The interop signature has an optional second parameter, so a direct call would need a
		/// value for it. Invoking through reflection with Missing.Value lets COM treat the argument
		/// as omitted. Exceptions thrown by the control arrive wrapped in
		/// TargetInvocationException.
		/// </summary>
		public virtual void ExecuteCmd(CodeMax.cmCommand lCommand){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExecuteCmd",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The array order must match the COM parameter order: the command first, then the
			// missing data argument.
			object[] objs = new object[2];
			objs[0] = lCommand;
			// Missing.Value is used rather than null, because a null would reach COM as an empty
			// value, not as an omitted one.
			objs[1] = System.Reflection.Missing.Value;

			// The lookup uses the declared interface type rather than ocx.GetType(). It therefore
			// targets the ICodeMax method and not a member of the runtime COM wrapper type.
			System.Type T = typeof(CodeMax.ICodeMax);
			// Lookup by name works while ICodeMax declares one method named ExecuteCmd. If it
			// declared more, GetMethod would throw AmbiguousMatchException.
			System.Reflection.MethodInfo m = T.GetMethod("ExecuteCmd");
			// Callers that catch COMException will not see it directly here. They must read
			// InnerException of the TargetInvocationException.
			m.Invoke(ocx, objs);
		}

		/// <summary>
		/// Passes cmdData unchanged. The command decides what type it needs.
		/// </summary>
		public virtual void ExecuteCmd(CodeMax.cmCommand lCommand, object cmdData){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExecuteCmd",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// This overload calls the interface directly, so an exception from the control arrives
			// unwrapped, unlike in the reflection path above.
			ocx.ExecuteCmd(lCommand, cmdData);
		}

		public virtual bool CanUndo(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanUndo",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Each Can method is a separate COM query that reflects the control's state at the
			// moment of the call. Test it right before the matching action.
			bool retVal =  (bool)this.ocx.CanUndo();
			return retVal;
		}

		public virtual bool CanRedo(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanRedo",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			bool retVal =  (bool)this.ocx.CanRedo();
			return retVal;
		}

		public virtual bool CanCut(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanCut",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The answer comes only from the control. The wrapper does not look at SelLength to
			// decide it.
			bool retVal =  (bool)this.ocx.CanCut();
			return retVal;
		}

		public virtual bool CanCopy(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanCopy",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			bool retVal =  (bool)this.ocx.CanCopy();
			return retVal;
		}

		public virtual bool CanPaste(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanPaste",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// The control answers this itself. The wrapper does not look at the Windows Forms
			// Clipboard class.
			bool retVal =  (bool)this.ocx.CanPaste();
			return retVal;
		}

		public virtual void Undo(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Undo",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Runs whether or not CanUndo returned true. The wrapper does not check first.
			ocx.Undo();
		}

		public virtual void Redo(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Redo",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Like Undo, this is sent to the control without a prior CanRedo check.
			ocx.Redo();
		}

		public virtual void Cut(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Cut",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Clipboard operations run inside the control. This wrapper does not use the Windows
			// Forms Clipboard class for them.
			ocx.Cut();
		}


		public virtual void Copy(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Copy",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Copy();
		}

		public virtual void Paste(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Paste",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Paste();
		}

		public virtual void ClearUndoBuffer(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearUndoBuffer",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Asks the control to drop its undo history. Nothing on the wrapper side keeps history
			// that would also need clearing.
			ocx.ClearUndoBuffer();
		}

		public virtual bool IsRecordingMacro(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsRecordingMacro",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Returns the control's current state. The wrapper has no macro state of its own.
			bool retVal =  (bool)this.ocx.IsRecordingMacro();
			return retVal;
		}

		public virtual bool IsPlayingMacro(){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsPlayingMacro",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			bool retVal =  (bool)this.ocx.IsPlayingMacro();
			return retVal;
		}

		/// <summary>
		/// The window handle is passed as an int. Dialogs the control opens use it as their owner.
		/// </summary>
		public virtual void SetDlgParent(int lhWnd){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetDlgParent",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Callers holding an IntPtr such as Form.Handle convert it to int before calling.
			ocx.SetDlgParent(lhWnd);
		}

		public virtual void SetFontStyle(CodeMax.cmFontStyleItem lFontStyleItem, 
			CodeMax.cmFontStyle byFontStyle){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetFontStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Both arguments are enums from the control's type library. Values outside their named
			// members can still be cast and forwarded.
			ocx.SetFontStyle(lFontStyleItem, byFontStyle);
		}

		public virtual CodeMax.cmFontStyle GetFontStyle(CodeMax.cmFontStyleItem lFontStyleItem){
			if (this.ocx ==null) throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetFontStyle",System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			// Returns the style stored for the item, as the control reports it.
			CodeMax.cmFontStyle retVal =  (CodeMax.cmFontStyle)this.ocx.GetFontStyle(lFontStyleItem);
			return retVal;
		}
		#endregion

		/// <summary>
		/// Registers the multicaster as the COM event sink on the control's connection point, using
		/// the ICodeMaxEvents interface. AxHost runs this after AttachInterfaces, so ocx is already
		/// set. If setup throws, the exception is swallowed and no events are raised.
		/// </summary>
		protected override  void CreateSink(){
			try {
				// The multicaster keeps a reference to this wrapper. It is created before the
				// cookie because the connection point needs the sink object.
				eventMulticaster = new AxCodeMaxEventMulticaster(this);
				// The third argument names the source interface, and the constructor throws if the
				// sink does not implement it. In that case the catch leaves eventMulticaster set
				// but cookie null, and no events arrive.
				cookie = new ActiveX.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(CodeMax.ICodeMaxEvents));
			}
			catch(System.Exception ){
			}
		}

		/// <summary>
		/// Removes the event subscription created in CreateSink. Any exception is discarded,
		/// including the one thrown when the cookie was never created.
		/// </summary>
		protected override  void DetachSink(){
			try{
				// cookie and eventMulticaster are left assigned after disconnecting. A later
				// CreateSink call replaces both.
				cookie.Disconnect();
			}
			catch(System.Exception ){
			}
		}

		/// <summary>
		/// Obtains the typed interface from the underlying control. If the object does not support
		/// ICodeMax, the failure is swallowed and ocx stays null.
		/// </summary>
		protected override  void AttachInterfaces(){
			try{
				// GetOcx returns the underlying COM object, and the explicit cast runs a
				// QueryInterface for ICodeMax. An InvalidCastException from that cast is what the
				// catch absorbs.
				this.ocx = (CodeMax.ICodeMax)(this.GetOcx());
			}
			catch(System.Exception ){
			}
		}

		/// <summary>
		/// Raise methods are internal and called only by the event multicaster. The sender and
		/// event object come from the multicaster unchanged.
		/// </summary>
		internal void RaiseOnChange(object sender, ICodeMaxEvents_ChangeEvent e){
			// Invoking the delegate runs every subscriber in the order they subscribed, on the
			// thread that called into the multicaster.
			if (Change!= null) Change(sender, e);
		}

		internal void RaiseOnHScroll(object sender, ICodeMaxEvents_HScrollEvent e){
			// A void event discards any results, so the multicaster gets nothing back from this
			// call.
			if (HScroll!= null) HScroll(sender, e);
		}

		internal void RaiseOnVScroll(object sender, ICodeMaxEvents_VScrollEvent e){
			// An exception thrown by a handler propagates out to the multicaster and stops any
			// later handlers in the list.
			if (VScroll!= null) VScroll(sender, e);
		}

		internal void RaiseOnSelChange(object sender, ICodeMaxEvents_SelChangeEvent e){
			// Same pattern as the other void events: nothing runs and nothing is returned when no
			// handler is attached.
			if (SelChange!= null) SelChange(sender, e);
		}

		internal void RaiseOnViewChange(object sender, ICodeMaxEvents_ViewChangeEvent e){
			// Sender and event object are passed through as given, so handlers see the
			// multicaster's values and not this wrapper.
			if (ViewChange!= null) ViewChange(sender, e);
		}

		internal void RaiseOnModifiedChange(object sender, ICodeMaxEvents_ModifiedChangeEvent e){
			// Raised only when the control notifies the multicaster. The Modified setter above
			// does not call this method itself.
			if (ModifiedChange!= null) ModifiedChange(sender, e);
		}

		/// <summary>
		/// Events with a bool result return the handler's value to the multicaster, which can pass
		/// it back to the control. With no subscriber the result is false. With several subscribers
		/// only the last handler's value is returned.
		/// </summary>
		internal bool RaiseOnShowProps(object sender, ICodeMaxEvents_ShowPropsEvent e){
			if (ShowProps!= null){
				 // With two handlers that return true and then false, the multicast call runs both
				 // and yields false, the result of the one subscribed last.
				 return ShowProps(sender, e);
			}else{
				 // The default when nobody handles the event.
				 return false;
			}
		}

		internal void RaiseOnPropsChange(object sender, ICodeMaxEvents_PropsChangeEvent e){
			// A void event with the same null check as the others. No handler means no call is
			// made.
			if (PropsChange!= null) PropsChange(sender, e);
		}

		internal void RaiseOnCreate(object sender, ICodeMaxEvents_CreateEvent e){
			// Runs only once CreateSink has connected the sink. An event the control fires before
			// that point is not seen here.
			if (Create!= null) Create(sender, e);
		}

		internal void RaiseOnDestroy(object sender, ICodeMaxEvents_DestroyEvent e){
			// Handlers can still run while the control is being torn down, as long as DetachSink
			// has not yet disconnected the sink.
			if (Destroy!= null) Destroy(sender, e);
		}

		internal void RaiseOnSetFocus(object sender, ICodeMaxEvents_SetFocusEvent e){
			// Named after the control's event. Control has no member called SetFocus, so no suffix
			// is needed.
			if (SetFocus!= null) SetFocus(sender, e);
		}

		internal void RaiseOnKillFocus(object sender, ICodeMaxEvents_KillFocusEvent e){
			// Raised in the same way as SetFocus, with the event object passed through unchanged.
			if (KillFocus!= null) KillFocus(sender, e);
		}

		/// <summary>
		/// Returns the handler's bool. With no handler it returns false, the same rule as
		/// ShowProps.
		/// </summary>
		internal bool RaiseOnClickEvent(object sender, ICodeMaxEvents_ClickEvent e){
			if (ClickEvent!= null){
				 // A handler that needs its result to count must be subscribed last, because the
				 // results of earlier handlers are discarded.
				 return ClickEvent(sender, e);
			}else{
				 return false;
			}
		}

		internal bool RaiseOnDblClick(object sender, ICodeMaxEvents_DblClickEvent e){
			// Follows the bool rule: the last handler's value, or false when nothing is
			// subscribed.
			if (DblClick!= null){
				 return DblClick(sender, e);
			}else{
				 return false;
			}
		}

		internal void RaiseOnRDblClick(object sender, ICodeMaxEvents_RDblClickEvent e){
			// Unlike DblClick and RClick, this one is void, so nothing goes back to the
			// multicaster.
			if (RDblClick!= null) RDblClick(sender, e);
		}

		internal bool RaiseOnReturn(object sender, ICodeMaxEvents_ReturnEvent e){
			// With no subscriber, false goes back to the multicaster.
			if (Return!= null){
				 return Return(sender, e);
			}else{
				 return false;
			}
		}

		internal bool RaiseOnRClick(object sender, ICodeMaxEvents_RClickEvent e){
			// Same bool rule as ClickEvent.
			if (RClick!= null){
				 return RClick(sender, e);
			}else{
				 return false;
			}
		}

		internal void RaiseOnDeleteLineEvent(object sender, ICodeMaxEvents_DeleteLineEvent e){
			// Void, so a handler cannot send a value back through this method.
			if (DeleteLineEvent!= null) DeleteLineEvent(sender, e);
		}

		internal bool RaiseOnCmdFailure(object sender, ICodeMaxEvents_CmdFailureEvent e){
			// The false default is what reaches the multicaster whenever no handler is attached.
			if (CmdFailure!= null){
				 return CmdFailure(sender, e);
			}else{
				 return false;
			}
		}

		internal void RaiseOnRegisteredCmd(object sender, ICodeMaxEvents_RegisteredCmdEvent e){
			// A void event. The event object carries whatever the multicaster built from the
			// control's call.
			if (RegisteredCmd!= null) RegisteredCmd(sender, e);
		}

		/// <summary>
		/// Key events return the subscriber's bool to the control. With no handler they return
		/// false.
		/// </summary>
		internal bool RaiseOnKeyDownEvent(object sender, ICodeMaxEvents_KeyDownEvent e){
			if (KeyDownEvent!= null){
				 // A handler that wants to report a key as handled must be the last subscriber,
				 // because earlier true results are discarded by the multicast call.
				 return KeyDownEvent(sender, e);
			}else{
				 return false;
			}
		}

		internal bool RaiseOnKeyUpEvent(object sender, ICodeMaxEvents_KeyUpEvent e){
			// Uses the same rule as KeyDownEvent.
			if (KeyUpEvent!= null){
				 return KeyUpEvent(sender, e);
			}else{
				 return false;
			}
		}

		internal bool RaiseOnKeyPressEvent(object sender, ICodeMaxEvents_KeyPressEvent e){
			// Uses the same rule as KeyDownEvent.
			if (KeyPressEvent!= null){
				 return KeyPressEvent(sender, e);
			}else{
				 return false;
			}
		}

		/// <summary>
		/// Mouse events follow the same rule: the last handler's result, or false when there is
		/// none.
		/// </summary>
		internal bool RaiseOnMouseDownEvent(object sender, ICodeMaxEvents_MouseDownEvent e){
			if (MouseDownEvent!= null){
				 // Mouse-down handlers are called synchronously, so a slow handler holds up the
				 // control until it returns.
				 return MouseDownEvent(sender, e);
			}else{
				 return false;
			}
		}

		internal bool RaiseOnMouseMoveEvent(object sender, ICodeMaxEvents_MouseMoveEvent e){
			// This fires from the control's own notifications and may run often, so each call
			// repeats the null check and the delegate invocation.
			if (MouseMoveEvent!= null){
				 return MouseMoveEvent(sender, e);
			}else{
				 return false;
			}
		}

		internal bool RaiseOnMouseUpEvent(object sender, ICodeMaxEvents_MouseUpEvent e){
			// Follows the same result rule as MouseDownEvent.
			if (MouseUpEvent!= null){
				 return MouseUpEvent(sender, e);
			}else{
				 return false;
			}
		}

		internal void RaiseOnOvertypeChange(object sender, ICodeMaxEvents_OvertypeChangeEvent e){
			// Void. The Overtype and OvertypeCaret properties are not read here.
			if (OvertypeChange!= null) OvertypeChange(sender, e);
		}

		/// <summary>
		/// Returns the handler's bool, or false when no handler is attached.
		/// </summary>
		internal bool RaiseOnFindWrapped(object sender, ICodeMaxEvents_FindWrappedEvent e){
			if (FindWrapped!= null){
				 // The returned bool goes back to the multicaster unchanged. With several
				 // handlers, only the last one's result is used.
				 return FindWrapped(sender, e);
			}else{
				 return false;
			}
		}
	}
}
