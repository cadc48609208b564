/*
 * Declares the COM interface through which managed code drives the native editor control: flag,
 * number and string properties, then methods for text, selection, files, clipboard, undo, colors,
 * bookmarks and per-line data. Each member is bound to a fixed DispId, so late-bound calls reach
 * it by number. With no InterfaceType attribute the runtime treats the interface as dual and calls
 * through the vtable, where declaration order fixes each slot. So neither a member's DispId nor
 * its place in the list may change.
 */
using System;
using System.Runtime.InteropServices;

namespace CodeMax
{
	/// <summary>
	/// Dispatch interface of the editor control: the properties and methods the AxCodeMax wrapper
	/// forwards. The DispIds are the ones the wrapper and CodeMaxClass use. ExecuteCmd has a single
	/// overload whose data argument is an optional object, because the wrapper looks it up by name
	/// through reflection and passes Missing.Value for an omitted argument.
	/// </summary>
	[ComImport]
	[Guid("718C374B-6571-446A-8BAC-7B4F9D22AE0A")]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ICodeMax
	{
		/// <summary>
		/// Property DispIds 0 to 34 follow declaration order; after ReplText the numbers jump to
		/// 74, and later properties take ids that interleave with the methods' range.
		/// </summary>
		[DispId(0)] bool ColorSyntax { get; set; }
		[DispId(1)] bool DisplayWhitespace { get; set; }
		[DispId(2)] bool ExpandTabs { get; set; }
		[DispId(3)] bool SmoothScrolling { get; set; }
		[DispId(4)] bool ReadOnly { get; set; }
		[DispId(5)] bool LineToolTips { get; set; }
		[DispId(6)] bool DisplayLeftMargin { get; set; }
		[DispId(7)] bool EnableColumnSel { get; set; }
		[DispId(8)] bool EnableDragDrop { get; set; }
		[DispId(9)] bool Overtype { get; set; }
		[DispId(10)] bool SearchCaseSensitive { get; set; }
		[DispId(11)] bool ReplacePreserveCase { get; set; }
		[DispId(12)] bool SearchWholeWord { get; set; }
		[DispId(13)] bool Modified { get; set; }
		[DispId(14)] bool EnableCRLF { get; set; }
		[DispId(15)] bool GlobalProps { get; set; }
		[DispId(16)] bool VScrollVisible { get; set; }
		[DispId(17)] bool HScrollVisible { get; set; }
		[DispId(18)] bool EnableVSplitter { get; set; }
		[DispId(19)] bool EnableHSplitter { get; set; }
		/// <summary>
		/// The name under which the language was registered with Globals.RegisterLanguage.
		/// </summary>
		[DispId(20)] string Language { get; set; }
		[DispId(21)] int TabSize { get; set; }
		[DispId(22)] int TopIndex { get; set; }
		[DispId(23)] int UndoLimit { get; set; }
		[DispId(24)] int CurrentView { get; set; }
		[DispId(25)] int TextLength { get; }
		[DispId(26)] int LineCount { get; }
		[DispId(27)] string CurrentWord { get; }
		[DispId(28)] int CurrentWordLength { get; }
		[DispId(29)] cmAutoIndentMode AutoIndentMode { get; set; }
		[DispId(30)] int ViewCount { get; }
		[DispId(31)] int VSplitterPos { get; set; }
		[DispId(32)] int HSplitterPos { get; set; }
		[DispId(33)] string FindText { get; set; }
		[DispId(34)] string ReplText { get; set; }
		[DispId(74)] string SelText { get; set; }
		[DispId(75)] bool SelBounds { get; set; }
		[DispId(78)] bool SearchRegExp { get; set; }
		[DispId(87)] bool LineNumbering { get; set; }
		[DispId(88)] int LineNumberStart { get; set; }
		[DispId(89)] cmLineNumStyle LineNumberStyle { get; set; }
		[DispId(91)] bool HideSel { get; set; }
		[DispId(92)] int HighlightedLine { get; set; }
		[DispId(93)] bool NormalizeCase { get; set; }
		[DispId(96)] bool OvertypeCaret { get; set; }
		/// <summary>
		/// The handle crosses as a plain uint, while ImageList below carries an object as
		/// IDispatch; the two use separate DispIds 99 and 100.
		/// </summary>
		[DispId(99)] uint hImageList { get; set; }
		[DispId(100)] object ImageList { [return: MarshalAs(UnmanagedType.IDispatch)] get; [param: MarshalAs(UnmanagedType.IDispatch)] set; }
		/// <summary>
		/// TextLengthLogical, CurrentWordLengthLogical and SelLengthLogical pair with TextLength,
		/// CurrentWordLength and SelLength, the same split GetWordLength exposes through its
		/// bLogical flag.
		/// </summary>
		[DispId(103)] int TextLengthLogical { get; }
		[DispId(105)] int CurrentWordLengthLogical { get; }
		[DispId(108)] int SelLength { get; }
		[DispId(109)] int SelLengthLogical { get; }
		[DispId(110)] cmBorderStyle BorderStyle { get; set; }
		[DispId(111)] int hWnd { get; }
		[DispId(112)] bool StealKeys { get; set; }
		/// <summary>
		/// DispIds -512, -514, -515 and -517 are the OLE stock Font, Enabled, Window and Text
		/// properties. The font crosses as an IFontDisp.
		/// </summary>
		[DispId(-512)] stdole.IFontDisp Font { [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface)] set; }
		/// <summary>
		/// Enabled, Window and Text use stock negative ids; Window is read-only like hWnd but has
		/// its own DispId.
		/// </summary>
		[DispId(-514)] bool Enabled { get; set; }
		[DispId(-515)] int Window { get; }
		[DispId(-517)] string Text { get; set; }

		/// <summary>
		/// Methods start at DispId 35, directly after ReplText's 34; Position arguments are
		/// marshalled as COM interface pointers.
		/// </summary>
		[DispId(35)] string GetWord([In, MarshalAs(UnmanagedType.Interface)] Position Pos);
		[DispId(36)] int GetWordLength([In, MarshalAs(UnmanagedType.Interface)] Position Pos, [In] bool bLogical);
		[DispId(37)] int GetTopIndex([In] int lView);
		[DispId(38)] void SetTopIndex([In] int lView, [In] int lLine);
		/// <summary>
		/// The Range returned here has the type SetSel takes, so a saved selection can be passed
		/// back to it.
		/// </summary>
		[DispId(39)] Range GetSel([In] bool bNormalized);
		[DispId(40)] void SetSel([In, MarshalAs(UnmanagedType.Interface)] Range Sel, [In] bool bMakeVisible);
		[DispId(41)] Position GetSelFromPoint([In] int lxClientPos, [In] int lyClientPos);
		[DispId(42)] int GetVisibleLineCount([In] int lView, [In] bool bFullyVisible);
		[DispId(43)] string GetLine([In] int lLine);
		[DispId(44)] int GetLineLength([In] int lLine);
		/// <summary>
		/// Colors cross as a uint tagged with the OLE_COLOR alias, and GetColor returns the same
		/// alias, so a value read can be written back unchanged.
		/// </summary>
		[DispId(45)] void SetColor([In] cmColorItem lColorItem, [In, ComAliasName("stdole.OLE_COLOR")] uint crColor);
		[DispId(46)] [return: ComAliasName("stdole.OLE_COLOR")] uint GetColor([In] cmColorItem lColorItem);
		[DispId(47)] void OpenFile([In, MarshalAs(UnmanagedType.BStr)] string strFileName);
		[DispId(48)] void SaveFile([In, MarshalAs(UnmanagedType.BStr)] string strFileName, [In] bool bClearUndo);
		[DispId(49)] void InsertFile([In, MarshalAs(UnmanagedType.BStr)] string strFileName, [In, MarshalAs(UnmanagedType.Interface)] Position InsertPos);
		[DispId(50)] void InsertText([In, MarshalAs(UnmanagedType.BStr)] string strText, [In, MarshalAs(UnmanagedType.Interface)] Position InsertPos);
		[DispId(51)] void ReplaceText([In, MarshalAs(UnmanagedType.BStr)] string strText, [In, MarshalAs(UnmanagedType.Interface)] Range Range);
		/// <summary>
		/// The hit code comes back as the return value and the view index through plView, both for
		/// the given client-area point.
		/// </summary>
		[DispId(52)] cmHitTestCode HitTest([In] int lxClientPos, [In] int lyClientPos, out int plView);
		[DispId(53)] void AddText([In, MarshalAs(UnmanagedType.BStr)] string strText);
		[DispId(54)] void DeleteLine([In] int lLine);
		[DispId(55)] void InsertLine([In] int lLine, [In, MarshalAs(UnmanagedType.BStr)] string strLine);
		[DispId(56)] void SelectLine([In] int lLine, [In] bool bMakeVisible);
		[DispId(57)] void DeleteSel();
		[DispId(58)] void ReplaceSel([In, MarshalAs(UnmanagedType.BStr)] string strText);
		/// <summary>
		/// UnmanagedType.Struct makes CmdData a VARIANT, so any value a VARIANT can hold may go
		/// with the command.
		/// </summary>
		[DispId(59)] void ExecuteCmd([In] cmCommand lCommand, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CmdData);
		[DispId(60)] bool CanUndo();
		[DispId(61)] bool CanRedo();
		[DispId(62)] bool CanCut();
		[DispId(63)] bool CanCopy();
		[DispId(64)] bool CanPaste();
		[DispId(65)] void Undo();
		[DispId(66)] void Redo();
		[DispId(67)] void Cut();
		[DispId(68)] void Copy();
		[DispId(69)] void Paste();
		[DispId(70)] void ClearUndoBuffer();
		[DispId(71)] bool IsRecordingMacro();
		[DispId(72)] bool IsPlayingMacro();
		[DispId(73)] void SetDlgParent([In] int lhWnd);
		[DispId(76)] void SetFontStyle([In] cmFontStyleItem lFontStyleItem, [In] cmFontStyle byFontStyle);
		[DispId(77)] cmFontStyle GetFontStyle([In] cmFontStyleItem lFontStyleItem);
		[DispId(79)] void SetItemData([In] int lLine, [In] int lData);
		[DispId(80)] int GetItemData([In] int lLine);
		[DispId(81)] void SetLineStyle([In] int lLine, [In] int lStyle);
		[DispId(82)] int GetLineStyle([In] int lLine);
		[DispId(83)] void SetBookmark([In] int lLine, [In] bool bVal);
		[DispId(84)] bool GetBookmark([In] int lLine);
		/// <summary>
		/// System.Array marshals as a SAFEARRAY; the setter passes it by ref with [In], and
		/// GetAllBookmarks fills one through out.
		/// </summary>
		[DispId(85)] void SetAllBookmarks([In] ref Array Lines);
		[DispId(86)] void GetAllBookmarks(out Array Lines);
		[DispId(90)] Rect PosFromChar([In, MarshalAs(UnmanagedType.Interface)] Position pPos);
		[DispId(94)] void SetDivider([In] int lLine, [In] bool bVal);
		[DispId(95)] bool GetDivider([In] int lLine);
		/// <summary>
		/// Margin images for a line travel as one byte, so the setter and getter exchange a single
		/// 8-bit value per line.
		/// </summary>
		[DispId(97)] void SetMarginImages([In] int lLine, [In] byte byImages);
		[DispId(98)] byte GetMarginImages([In] int lLine);
		/// <summary>
		/// DispId -552 is the standard OLE id for AboutBox.
		/// </summary>
		[DispId(-552)] void AboutBox();
		/// <summary>
		/// These parameters have no [In] attribute, which for by-value ints changes nothing in
		/// marshalling.
		/// </summary>
		[DispId(101)] void PrintContents(int hDC, int lFlags);
		[DispId(102)] void SetCaretPos([In] int lLine, [In] int lCol);
		/// <summary>
		/// Converts a view column on lLine to a buffer column; BufferColToViewCol below takes the
		/// same line-then-column order for the reverse direction.
		/// </summary>
		[DispId(106)] int ViewColToBufferCol([In] int lLine, [In] int lViewCol);
		[DispId(107)] int BufferColToViewCol([In] int lLine, [In] int lBuffCol);
	}
}
