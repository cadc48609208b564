/*
 * Declares the managed face of a registered COM editing control, so C# code can create it with new
 * and use it like an ordinary object. Every member is extern and marked InternalCall, so none has
 * a managed body; the runtime routes each call to the COM object through the interfaces the class
 * lists and the DispId on the member. The interface named in ComSourceInterfaces is the source of
 * the control's notifications, which managed handlers reach through ICodeMaxEvents_Event. The
 * class declares no fields, so whatever state these members read or change lives in the COM object
 * and is fetched again on each call.
 */
namespace CodeMax
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with the Guid makes new CodeMaxClass() ask COM to create the object registered
    /// under that class ID, so construction fails if nothing is registered. ClassInterfaceType.None
    /// means no extra class interface is generated, leaving ICodeMax, CodeMax and the event
    /// interface as the ways in. DefaultMember makes ColorSyntax the member a late-bound caller
    /// reaches when it names none.
    /// </summary>
    [ComImport]
    [DefaultMember("ColorSyntax")]
    [ComSourceInterfaces("CodeMax.ICodeMaxEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("ECEDB941-AC41-11D2-AB20-000000000000")]
    public class CodeMaxClass : ICodeMax, CodeMax, ICodeMaxEvents_Event
    {
        /// <summary>
        /// The ICodeMax properties, with the DispIds of the interface. Like the methods below,
        /// their accessors are supplied by the registered control.
        /// </summary>
        [DispId(0)]
        public virtual extern bool ColorSyntax { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(1)]
        public virtual extern bool DisplayWhitespace { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(2)]
        public virtual extern bool ExpandTabs { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(3)]
        public virtual extern bool SmoothScrolling { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(4)]
        public virtual extern bool ReadOnly { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(5)]
        public virtual extern bool LineToolTips { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(6)]
        public virtual extern bool DisplayLeftMargin { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(7)]
        public virtual extern bool EnableColumnSel { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(8)]
        public virtual extern bool EnableDragDrop { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(9)]
        public virtual extern bool Overtype { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(10)]
        public virtual extern bool SearchCaseSensitive { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(11)]
        public virtual extern bool ReplacePreserveCase { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(12)]
        public virtual extern bool SearchWholeWord { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(13)]
        public virtual extern bool Modified { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(14)]
        public virtual extern bool EnableCRLF { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(15)]
        public virtual extern bool GlobalProps { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(16)]
        public virtual extern bool VScrollVisible { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(17)]
        public virtual extern bool HScrollVisible { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(18)]
        public virtual extern bool EnableVSplitter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(19)]
        public virtual extern bool EnableHSplitter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(20)]
        public virtual extern string Language { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(21)]
        public virtual extern int TabSize { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Takes no view argument, unlike GetTopIndex and SetTopIndex further down, which name the
        /// view they act on.
        /// </summary>
        [DispId(22)]
        public virtual extern int TopIndex { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(23)]
        public virtual extern int UndoLimit { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// An integer view number. ViewCount below reports how many views there are, so values a
        /// caller sets here can be checked against it first.
        /// </summary>
        [DispId(24)]
        public virtual extern int CurrentView { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Get-only, like LineCount, CurrentWord, CurrentWordLength, ViewCount, the two Logical
        /// lengths, SelLength, SelLengthLogical, hWnd and Window; assigning any of them is a
        /// compile error.
        /// </summary>
        [DispId(25)]
        public virtual extern int TextLength { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(26)]
        public virtual extern int LineCount { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(27)]
        public virtual extern string CurrentWord { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(28)]
        public virtual extern int CurrentWordLength { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// cmAutoIndentMode crosses as its underlying integer. C# lets any integer be cast to the
        /// enum, and nothing on the managed side checks it before it reaches the control.
        /// </summary>
        [DispId(29)]
        public virtual extern cmAutoIndentMode AutoIndentMode { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(30)]
        public virtual extern int ViewCount { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(31)]
        public virtual extern int VSplitterPos { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(32)]
        public virtual extern int HSplitterPos { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(33)]
        public virtual extern string FindText { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(34)]
        public virtual extern string ReplText { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// The DispIds jump from 34 to 74 because 35 to 73 belong to the methods below. Each member
        /// must keep the id the interface gives it; changing one would send late-bound calls to a
        /// different member.
        /// </summary>
        [DispId(74)]
        public virtual extern string SelText { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(75)]
        public virtual extern bool SelBounds { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(78)]
        public virtual extern bool SearchRegExp { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(87)]
        public virtual extern bool LineNumbering { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(88)]
        public virtual extern int LineNumberStart { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(89)]
        public virtual extern cmLineNumStyle LineNumberStyle { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(91)]
        public virtual extern bool HideSel { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(92)]
        public virtual extern int HighlightedLine { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(93)]
        public virtual extern bool NormalizeCase { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(96)]
        public virtual extern bool OvertypeCaret { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Carries a handle as a plain uint, apart from the ImageList property (DispId 100), which
        /// exchanges an IDispatch object instead.
        /// </summary>
        [DispId(99)]
        public virtual extern uint hImageList { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(103)]
        public virtual extern int TextLengthLogical { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(105)]
        public virtual extern int CurrentWordLengthLogical { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(108)]
        public virtual extern int SelLength { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(109)]
        public virtual extern int SelLengthLogical { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(110)]
        public virtual extern cmBorderStyle BorderStyle { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Read as a 32-bit int, so it holds the handle only as wide as that type allows.
        /// </summary>
        [DispId(111)]
        public virtual extern int hWnd { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(112)]
        public virtual extern bool StealKeys { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Negative DispIds are in the range OLE Automation reserves for standard properties and
        /// methods, so a container can find Enabled, Window, Text, Font and AboutBox without
        /// knowing this interface.
        /// </summary>
        [DispId(-514)]
        public virtual extern bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        [DispId(-515)]
        public virtual extern int Window { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(-517)]
        public virtual extern string Text { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }

        /// <summary>
        /// Passed and returned as an IDispatch pointer rather than a VARIANT, so whatever object is
        /// assigned is reached by the control through late binding.
        /// </summary>
        [DispId(100)]
        public virtual extern object ImageList { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IDispatch)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.IDispatch)] set; }

        [DispId(-512)]
        public virtual extern stdole.IFontDisp Font { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// Shares DispId -512 with Font, so it is a second way to assign that property. Automation
        /// tells a by-value put, named "let", apart from a by-reference assignment, and this method
        /// makes the by-value form callable from C#.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp ppFont);

        /// <summary>
        /// The Position argument is a COM interface, not a managed struct, and the word comes back
        /// as a BSTR that the marshaller turns into a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetWord([In, MarshalAs(UnmanagedType.Interface)] Position Pos);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(36)]
        public virtual extern int GetWordLength([In, MarshalAs(UnmanagedType.Interface)] Position Pos, [In] bool bLogical);

        /// <summary>
        /// Takes a view number as well as a line, so scrolling one view leaves the others where
        /// they are as far as these calls are concerned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public virtual extern int GetTopIndex([In] int lView);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern void SetTopIndex([In] int lView, [In] int lLine);

        /// <summary>
        /// GetSel and SetSel exchange the selection as the same Range interface, so a Range read
        /// here can be handed back to SetSel later.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Range GetSel([In] bool bNormalized);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(40)]
        public virtual extern void SetSel([In, MarshalAs(UnmanagedType.Interface)] Range Sel, [In] bool bMakeVisible);

        /// <summary>
        /// Coordinates are client-area pixels. HitTest below takes the same pair and also reports
        /// which view lies under the point.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(41)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Position GetSelFromPoint([In] int lxClientPos, [In] int lyClientPos);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(42)]
        public virtual extern int GetVisibleLineCount([In] int lView, [In] bool bFullyVisible);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(43)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetLine([In] int lLine);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(44)]
        public virtual extern int GetLineLength([In] int lLine);

        /// <summary>
        /// crColor is an OLE_COLOR carried as uint; ComAliasName only records that alias for type
        /// library tools and does not change how the value is marshalled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        public virtual extern void SetColor([In] cmColorItem lColorItem, [In, ComAliasName("stdole.OLE_COLOR")] uint crColor);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(46)]
        [return: ComAliasName("stdole.OLE_COLOR")]
        public virtual extern uint GetColor([In] cmColorItem lColorItem);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(47)]
        public virtual extern void OpenFile([In, MarshalAs(UnmanagedType.BStr)] string strFileName);

        /// <summary>
        /// None of these methods sets PreserveSig, so a failing HRESULT from the control surfaces
        /// as an exception in the caller instead of a return code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        public virtual extern void SaveFile([In, MarshalAs(UnmanagedType.BStr)] string strFileName, [In] bool bClearUndo);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(49)]
        public virtual extern void InsertFile([In, MarshalAs(UnmanagedType.BStr)] string strFileName, [In, MarshalAs(UnmanagedType.Interface)] Position InsertPos);

        /// <summary>
        /// Text goes across as a BSTR; InsertText places it at a Position, while ReplaceText takes
        /// a whole Range to overwrite.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        public virtual extern void InsertText([In, MarshalAs(UnmanagedType.BStr)] string strText, [In, MarshalAs(UnmanagedType.Interface)] Position InsertPos);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        public virtual extern void ReplaceText([In, MarshalAs(UnmanagedType.BStr)] string strText, [In, MarshalAs(UnmanagedType.Interface)] Range Range);

        /// <summary>
        /// Yields two results: the hit code as the return value, and the view number through
        /// plView, which the caller need not initialise because it is an out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        public virtual extern cmHitTestCode HitTest([In] int lxClientPos, [In] int lyClientPos, out int plView);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        public virtual extern void AddText([In, MarshalAs(UnmanagedType.BStr)] string strText);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public virtual extern void DeleteLine([In] int lLine);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(55)]
        public virtual extern void InsertLine([In] int lLine, [In, MarshalAs(UnmanagedType.BStr)] string strLine);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(56)]
        public virtual extern void SelectLine([In] int lLine, [In] bool bMakeVisible);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(57)]
        public virtual extern void DeleteSel();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        public virtual extern void ReplaceSel([In, MarshalAs(UnmanagedType.BStr)] string strText);

        /// <summary>
        /// CmdData is marshalled as a VARIANT. It is Optional, so commands that need no data can be
        /// called without it and the marshaller supplies the missing-argument value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(59)]
        public virtual extern void ExecuteCmd([In] cmCommand lCommand, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CmdData);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(60)]
        public virtual extern bool CanUndo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(61)]
        public virtual extern bool CanRedo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(62)]
        public virtual extern bool CanCut();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(63)]
        public virtual extern bool CanCopy();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(64)]
        public virtual extern bool CanPaste();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        public virtual extern void Undo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(66)]
        public virtual extern void Redo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(67)]
        public virtual extern void Cut();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        public virtual extern void Copy();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(69)]
        public virtual extern void Paste();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(70)]
        public virtual extern void ClearUndoBuffer();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(71)]
        public virtual extern bool IsRecordingMacro();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(72)]
        public virtual extern bool IsPlayingMacro();

        /// <summary>
        /// The parent window is passed as an int, like hWnd and Window above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(73)]
        public virtual extern void SetDlgParent([In] int lhWnd);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(76)]
        public virtual extern void SetFontStyle([In] cmFontStyleItem lFontStyleItem, [In] cmFontStyle byFontStyle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(77)]
        public virtual extern cmFontStyle GetFontStyle([In] cmFontStyleItem lFontStyleItem);

        /// <summary>
        /// Stores one int per line number. SetLineStyle, SetBookmark, SetDivider and
        /// SetMarginImages below follow the same pattern, each with a matching getter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(79)]
        public virtual extern void SetItemData([In] int lLine, [In] int lData);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(80)]
        public virtual extern int GetItemData([In] int lLine);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(81)]
        public virtual extern void SetLineStyle([In] int lLine, [In] int lStyle);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(82)]
        public virtual extern int GetLineStyle([In] int lLine);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(83)]
        public virtual extern void SetBookmark([In] int lLine, [In] bool bVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(84)]
        public virtual extern bool GetBookmark([In] int lLine);

        /// <summary>
        /// Lines crosses as a SAFEARRAY passed by reference. GetAllBookmarks hands one back through
        /// an out Array, which the caller does not have to create first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(85)]
        public virtual extern void SetAllBookmarks([In] ref Array Lines);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(86)]
        public virtual extern void GetAllBookmarks(out Array Lines);

        /// <summary>
        /// The result is a Rect COM interface, not a managed rectangle, so its values are read
        /// through that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(90)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Rect PosFromChar([In, MarshalAs(UnmanagedType.Interface)] Position pPos);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(94)]
        public virtual extern void SetDivider([In] int lLine, [In] bool bVal);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(95)]
        public virtual extern bool GetDivider([In] int lLine);

        /// <summary>
        /// The images for a line are packed into a single byte, so at most eight distinct flags fit
        /// per line.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(97)]
        public virtual extern void SetMarginImages([In] int lLine, [In] byte byImages);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(98)]
        public virtual extern byte GetMarginImages([In] int lLine);

        /// <summary>
        /// Shares DispId 100 with the ImageList property; it is the by-value put of that property,
        /// passed as IDispatch like the property's setter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(100)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);

        /// <summary>
        /// FHidden keeps the method out of type library browsers; it remains callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(101)]
        public virtual extern void PrintContents(int hDC, int lFlags);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(102)]
        public virtual extern void SetCaretPos([In] int lLine, [In] int lCol);

        /// <summary>
        /// Both conversions take the line as well as the column, so a converted column is only
        /// meaningful for the line it was computed on.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(106)]
        public virtual extern int ViewColToBufferCol([In] int lLine, [In] int lViewCol);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(107)]
        public virtual extern int BufferColToViewCol([In] int lLine, [In] int lBuffCol);
    }
}
