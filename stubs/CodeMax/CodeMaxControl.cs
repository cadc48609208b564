// Stand-in for the editor ActiveX control (CLSID ECEDB941-AC41-11D2-AB20-000000000000): a
// multi-line WinForms text box that implements ICodeMax for what the program uses (text,
// selection, read-only, font, colours, font styles, the language and the other settings, which are
// kept and returned) and raises KeyDown and Change to the ICodeMaxEvents sinks advised through its
// connection point. Of the colours, cmClrWindow is the box's background and cmClrText its text
// colour. There is no syntax colouring. Members nobody calls throw NotSupportedException.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace CodeMax
{
    [Guid("ECEDB941-AC41-11D2-AB20-000000000000")]
    public class CodeMaxControl : TextBox, CodeMax, IConnectionPointContainer, IConnectionPoint
    {
        const uint NoColor = 0xFFFFFFFF;
        readonly Dictionary<int, ICodeMaxEvents> sinks = new Dictionary<int, ICodeMaxEvents>();
        readonly Dictionary<cmColorItem, uint> colors = new Dictionary<cmColorItem, uint>();
        readonly Dictionary<cmFontStyleItem, cmFontStyle> fontStyles = new Dictionary<cmFontStyleItem, cmFontStyle>();
        int nextCookie;
        string language;

        public CodeMaxControl()
        {
            Multiline = true;
            AcceptsReturn = true;
            AcceptsTab = true;
            WordWrap = false;
            HideSelection = false;
            ScrollBars = ScrollBars.Both;
        }

        /// <summary>
        /// Mono's text box shrinks back to its first height when its window is created or its font
        /// changes; the parent's layout gives it the size docking asks for again.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            Parent?.PerformLayout();
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            Parent?.PerformLayout();
        }

        /// <summary>
        /// The editor's text has CR LF line ends, as the program splits it on CR; Mono's box ends
        /// typed lines with LF alone.
        /// </summary>
        string ICodeMax.Text
        {
            get => Text.Replace("\r\n", "\n").Replace("\n", "\r\n");
            set => Text = value;
        }

        /// <summary>
        /// The registered language's name. Setting it looks the definition up in Globals
        /// (LanguageDef is null for a name nobody registered).
        /// </summary>
        public string Language
        {
            get => language;
            set
            {
                language = value;
                LanguageDef = GlobalsObject.Find(value);
            }
        }

        public global::CodeMax.Language LanguageDef { get; private set; }

        public int TabSize { get; set; } = 4;
        public bool ExpandTabs { get; set; }
        public bool ColorSyntax { get; set; }
        public bool DisplayWhitespace { get; set; }
        public bool SmoothScrolling { get; set; }
        public bool LineToolTips { get; set; }
        public bool DisplayLeftMargin { get; set; }
        public bool EnableColumnSel { get; set; }
        public bool EnableDragDrop { get; set; }
        public bool NormalizeCase { get; set; }
        public bool OvertypeCaret { get; set; }
        public bool EnableVSplitter { get; set; }
        public bool EnableHSplitter { get; set; }
        public bool LineNumbering { get; set; }
        public cmAutoIndentMode AutoIndentMode { get; set; }
        public cmLineNumStyle LineNumberStyle { get; set; }

        public bool HScrollVisible
        {
            get => (ScrollBars & ScrollBars.Horizontal) != 0;
            set => ScrollBars = value ? ScrollBars | ScrollBars.Horizontal : ScrollBars & ~ScrollBars.Horizontal;
        }

        public bool VScrollVisible
        {
            get => (ScrollBars & ScrollBars.Vertical) != 0;
            set => ScrollBars = value ? ScrollBars | ScrollBars.Vertical : ScrollBars & ~ScrollBars.Vertical;
        }

        public string SelText
        {
            get => SelectedText;
            set => SelectedText = value;
        }

        public int SelLength => SelectionLength;

        stdole.IFontDisp ICodeMax.Font
        {
            get => new ActiveX.FontDisp(Font);
            set { if (value != null) Font = ActiveX.FontDisp.ToFont(value); }
        }

        /// <summary>
        /// Every colour is kept and returned by GetColor; cmClrWindow and cmClrText are also applied
        /// to the box. 0xFFFFFFFF means no colour and leaves the box as it is.
        /// </summary>
        public void SetColor(cmColorItem lColorItem, uint crColor)
        {
            colors[lColorItem] = crColor;
            if (crColor == NoColor) return;
            if (lColorItem == cmColorItem.cmClrWindow) BackColor = System.Drawing.ColorTranslator.FromOle(unchecked((int)crColor));
            else if (lColorItem == cmColorItem.cmClrText) ForeColor = System.Drawing.ColorTranslator.FromOle(unchecked((int)crColor));
        }

        public uint GetColor(cmColorItem lColorItem) => colors.TryGetValue(lColorItem, out uint color) ? color : NoColor;

        public void SetFontStyle(cmFontStyleItem lFontStyleItem, cmFontStyle byFontStyle) => fontStyles[lFontStyleItem] = byFontStyle;

        public cmFontStyle GetFontStyle(cmFontStyleItem lFontStyleItem) => fontStyles.TryGetValue(lFontStyleItem, out cmFontStyle style) ? style : cmFontStyle.cmFontNormal;

        /// <summary>
        /// The sinks see the key first (KeyCode and Shift as VB has them: 1 Shift, 2 Ctrl, 4 Alt);
        /// a sink that returns true takes the key away from the box. With ExpandTabs a tab becomes
        /// spaces up to the next tab stop.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            int shift = (e.Shift ? 1 : 0) | (e.Control ? 2 : 0) | (e.Alt ? 4 : 0);
            foreach (ICodeMaxEvents sink in sinks.Values.ToArray())
            {
                if (sink.KeyDown(this, (int)e.KeyCode, shift)) e.Handled = e.SuppressKeyPress = true;
            }
            if (!e.Handled && e.KeyData == Keys.Tab && ExpandTabs && !ReadOnly && TabSize > 0)
            {
                int start = SelectionStart;
                int column = start == 0 ? 0 : start - (Text.LastIndexOf('\n', start - 1) + 1);
                SelectedText = new string(' ', TabSize - column % TabSize);
                e.Handled = e.SuppressKeyPress = true;
            }
            if (!e.Handled) base.OnKeyDown(e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            foreach (ICodeMaxEvents sink in sinks.Values.ToArray()) sink.Change(this);
        }

        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();

        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            ppCP = riid == typeof(ICodeMaxEvents).GUID ? this : null;
            if (ppCP == null) throw new COMException("No such connection point.", unchecked((int)0x80040200));
        }

        void IConnectionPoint.GetConnectionInterface(out Guid pIID) => pIID = typeof(ICodeMaxEvents).GUID;
        void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => ppCPC = this;
        /// <summary>
        /// A standard COM connection point answers a sink that lacks the event interface with
        /// CONNECT_E_CANNOTCONNECT; here the cast throws InvalidCastException. The cookie counter
        /// has already moved on, but no sink is stored.
        /// </summary>
        void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie) => sinks[pdwCookie = ++nextCookie] = (ICodeMaxEvents)pUnkSink;
        /// <summary>
        /// A standard COM connection point answers an unknown cookie with CONNECT_E_NOCONNECTION;
        /// here Dictionary.Remove returns false and the call ends without error.
        /// </summary>
        void IConnectionPoint.Unadvise(int dwCookie) => sinks.Remove(dwCookie);
        void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();

        bool ICodeMax.Overtype { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.SearchCaseSensitive { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.ReplacePreserveCase { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.SearchWholeWord { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.EnableCRLF { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.GlobalProps { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.TopIndex { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.UndoLimit { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.CurrentView { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.LineCount => throw new NotSupportedException();
        string ICodeMax.CurrentWord => throw new NotSupportedException();
        int ICodeMax.CurrentWordLength => throw new NotSupportedException();
        int ICodeMax.ViewCount => throw new NotSupportedException();
        int ICodeMax.VSplitterPos { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.HSplitterPos { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        string ICodeMax.FindText { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        string ICodeMax.ReplText { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.SelBounds { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.SearchRegExp { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.LineNumberStart { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        bool ICodeMax.HideSel { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.HighlightedLine { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        uint ICodeMax.hImageList { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        object ICodeMax.ImageList { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.TextLengthLogical => throw new NotSupportedException();
        int ICodeMax.CurrentWordLengthLogical => throw new NotSupportedException();
        int ICodeMax.SelLengthLogical => throw new NotSupportedException();
        cmBorderStyle ICodeMax.BorderStyle { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.hWnd => throw new NotSupportedException();
        bool ICodeMax.StealKeys { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        int ICodeMax.Window => throw new NotSupportedException();

        string ICodeMax.GetWord(Position Pos) => throw new NotSupportedException();
        int ICodeMax.GetWordLength(Position Pos, bool bLogical) => throw new NotSupportedException();
        int ICodeMax.GetTopIndex(int lView) => throw new NotSupportedException();
        void ICodeMax.SetTopIndex(int lView, int lLine) => throw new NotSupportedException();
        Range ICodeMax.GetSel(bool bNormalized) => throw new NotSupportedException();
        void ICodeMax.SetSel(Range Sel, bool bMakeVisible) => throw new NotSupportedException();
        Position ICodeMax.GetSelFromPoint(int lxClientPos, int lyClientPos) => throw new NotSupportedException();
        int ICodeMax.GetVisibleLineCount(int lView, bool bFullyVisible) => throw new NotSupportedException();
        string ICodeMax.GetLine(int lLine) => throw new NotSupportedException();
        int ICodeMax.GetLineLength(int lLine) => throw new NotSupportedException();
        void ICodeMax.OpenFile(string strFileName) => throw new NotSupportedException();
        void ICodeMax.SaveFile(string strFileName, bool bClearUndo) => throw new NotSupportedException();
        void ICodeMax.InsertFile(string strFileName, Position InsertPos) => throw new NotSupportedException();
        void ICodeMax.InsertText(string strText, Position InsertPos) => throw new NotSupportedException();
        void ICodeMax.ReplaceText(string strText, Range Range) => throw new NotSupportedException();
        cmHitTestCode ICodeMax.HitTest(int lxClientPos, int lyClientPos, out int plView) => throw new NotSupportedException();
        void ICodeMax.AddText(string strText) => throw new NotSupportedException();
        void ICodeMax.DeleteLine(int lLine) => throw new NotSupportedException();
        void ICodeMax.InsertLine(int lLine, string strLine) => throw new NotSupportedException();
        void ICodeMax.SelectLine(int lLine, bool bMakeVisible) => throw new NotSupportedException();
        void ICodeMax.DeleteSel() => throw new NotSupportedException();
        void ICodeMax.ReplaceSel(string strText) => throw new NotSupportedException();
        void ICodeMax.ExecuteCmd(cmCommand lCommand, object CmdData) => throw new NotSupportedException();
        bool ICodeMax.CanUndo() => throw new NotSupportedException();
        bool ICodeMax.CanRedo() => throw new NotSupportedException();
        bool ICodeMax.CanCut() => throw new NotSupportedException();
        bool ICodeMax.CanCopy() => throw new NotSupportedException();
        bool ICodeMax.CanPaste() => throw new NotSupportedException();
        void ICodeMax.Undo() => throw new NotSupportedException();
        void ICodeMax.Redo() => throw new NotSupportedException();
        void ICodeMax.Cut() => throw new NotSupportedException();
        void ICodeMax.Copy() => throw new NotSupportedException();
        void ICodeMax.Paste() => throw new NotSupportedException();
        void ICodeMax.ClearUndoBuffer() => throw new NotSupportedException();
        bool ICodeMax.IsRecordingMacro() => throw new NotSupportedException();
        bool ICodeMax.IsPlayingMacro() => throw new NotSupportedException();
        void ICodeMax.SetDlgParent(int lhWnd) => throw new NotSupportedException();
        void ICodeMax.SetItemData(int lLine, int lData) => throw new NotSupportedException();
        int ICodeMax.GetItemData(int lLine) => throw new NotSupportedException();
        void ICodeMax.SetLineStyle(int lLine, int lStyle) => throw new NotSupportedException();
        int ICodeMax.GetLineStyle(int lLine) => throw new NotSupportedException();
        void ICodeMax.SetBookmark(int lLine, bool bVal) => throw new NotSupportedException();
        bool ICodeMax.GetBookmark(int lLine) => throw new NotSupportedException();
        void ICodeMax.SetAllBookmarks(ref Array Lines) => throw new NotSupportedException();
        void ICodeMax.GetAllBookmarks(out Array Lines) => throw new NotSupportedException();
        Rect ICodeMax.PosFromChar(Position pPos) => throw new NotSupportedException();
        void ICodeMax.SetDivider(int lLine, bool bVal) => throw new NotSupportedException();
        bool ICodeMax.GetDivider(int lLine) => throw new NotSupportedException();
        void ICodeMax.SetMarginImages(int lLine, byte byImages) => throw new NotSupportedException();
        byte ICodeMax.GetMarginImages(int lLine) => throw new NotSupportedException();
        void ICodeMax.AboutBox() => throw new NotSupportedException();
        void ICodeMax.PrintContents(int hDC, int lFlags) => throw new NotSupportedException();
        void ICodeMax.SetCaretPos(int lLine, int lCol) => throw new NotSupportedException();
        int ICodeMax.ViewColToBufferCol(int lLine, int lViewCol) => throw new NotSupportedException();
        int ICodeMax.BufferColToViewCol(int lLine, int lBuffCol) => throw new NotSupportedException();
    }
}
