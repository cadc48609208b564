using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	/// <summary>
	/// The control's coclass interface: ICodeMax under the control's own name. Events pass the
	/// control as this type, so a handler can use it wherever an ICodeMax is expected.
	/// </summary>
	[ComImport, Guid("718C374B-6571-446A-8BAC-7B4F9D22AE0A"), CoClass(typeof(CodeMaxClass))]
	public interface CodeMax : ICodeMax
	{
	}

	/// <summary>
	/// A position in the buffer. None of its members is used here, so the interface is opaque.
	/// </summary>
	[ComImport, Guid("1B8C2F93-4DDF-4E9B-8404-4F9D49299EB1"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface Position
	{
	}

	/// <summary>
	/// A rectangle in client pixels, returned by PosFromChar. Opaque for the same reason as
	/// Position.
	/// </summary>
	[ComImport, Guid("8CAA1EF9-C6B7-4F80-9638-9A4129009A44"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface Rect
	{
	}

	/// <summary>
	/// The coclass interface of the Range object, so it shares the IID of IRange.
	/// </summary>
	[ComImport, Guid("ECEDB952-AC41-11D2-AB20-000000000000"), CoClass(typeof(RangeClass))]
	public interface Range : IRange
	{
	}

	/// <summary>
	/// The event side of CodeMaxClass. Nothing here subscribes to the control's events through
	/// it (the AxCodeMax wrapper advises its own sink instead), so it declares no events.
	/// </summary>
	[ComVisible(false)]
	public interface ICodeMaxEvents_Event
	{
	}

	/// <summary>
	/// The coclass interface of the Globals object, so `New CodeMax.Globals` creates the managed
	/// GlobalsObject. Every instance shares one set of registered languages and hot keys.
	/// </summary>
	[ComImport, Guid("ECEDB958-AC41-11D2-AB20-000000000000"), CoClass(typeof(GlobalsObject))]
	public interface Globals : IGlobals
	{
	}

	/// <summary>
	/// A language definition for syntax colouring, registered by name with
	/// Globals.RegisterLanguage. The lists are strings as the caller builds them.
	/// </summary>
	[ComImport, Guid("7E92E69F-BCC6-475E-A178-CDE54D84AC1D"), CoClass(typeof(LanguageObject))]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface Language
	{
		[DispId(1)] bool CaseSensitive { get; set; }
		[DispId(2)] string Keywords { get; set; }
		[DispId(3)] string Operators { get; set; }
		[DispId(4)] string SingleLineComments { get; set; }
		[DispId(5)] string MultiLineComments1 { get; set; }
		[DispId(6)] string MultiLineComments2 { get; set; }
		[DispId(7)] string ScopeKeywords1 { get; set; }
		[DispId(8)] string ScopeKeywords2 { get; set; }
		[DispId(9)] string StringDelims { get; set; }
		[DispId(10)] string EscapeChar { get; set; }
		[DispId(11)] string TerminatorChar { get; set; }
		[DispId(12)] string TagElementNames { get; set; }
		[DispId(13)] string TagAttributeNames { get; set; }
		[DispId(14)] string TagEntities { get; set; }
		[DispId(15)] cmLangStyle Style { get; set; }
	}

	/// <summary>
	/// A key combination that Globals binds to a command. VirtKey1 is the first key.
	/// </summary>
	[ComImport, Guid("6FEB2661-199E-42C4-98CE-EFF9A50CBE0F"), CoClass(typeof(HotKeyObject))]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface HotKey
	{
		[DispId(1)] string VirtKey1 { get; set; }
	}
}
