// Stand-in for the diagram control's object model (nodes, links, their collections and link
// points) as the HSM Editor reaches it late-bound: plain managed classes with public properties.
// Geometry is in twips, colours are OLE colours (0x00BBGGRR) held as int.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;

namespace AddFlow4Lib
{
    /// <summary>A node. The same node is always the same object; once deleted it is inert.</summary>
    public class AddFlowNode : afNode
    {
        internal readonly AddFlowControl ctl;
        internal bool alive = true, selected;
        internal readonly List<AddFlowLink> outs = new List<AddFlowLink>(), ins = new List<AddFlowLink>();
        float left, top, width, height;
        string key = "", text = "";
        Font font;
        AutoSizeConstants autoSize;

        internal AddFlowNode(AddFlowControl c, float l, float t, float w, float h)
        {
            ctl = c; left = l; top = t; width = w; height = h;
            Shape = c.Shape; DrawColor = (int)c.DrawColor; ForeColor = (int)((_DAddFlow)c).ForeColor; FillColor = 0xFFFFFF;
            DrawWidth = c.DrawWidth; Transparent = c.Transparent; Alignment = c.Alignment; font = c.Font;
            OutLinks = new AddFlowLinks(this, 0); InLinks = new AddFlowLinks(this, 1); Links = new AddFlowLinks(this, 2);
        }

        void Ch() { if (alive) ctl.Touch(); }
        internal RectangleF Rect => new RectangleF(left, top, width, height);
        internal void SetRect(float l, float t, float w, float h) { left = l; top = t; width = w; height = h; Ch(); }

        public int UserData { get => userData; set { userData = value; Ch(); } } int userData;
        public string Tag { get => tag; set { tag = value ?? ""; Ch(); } } string tag = "";
        public string Key
        {
            get => key;
            set
            {
                value = value ?? "";
                if (alive && value.Length > 0 && value != key && ctl.FindKey(value) != null) AddFlowControl.Raise(1002);
                key = value; Ch();
            }
        }
        public string Text { get => text; set { text = value ?? ""; Fit(); Ch(); } }
        public float Left { get => left; set { left = value; Ch(); } }
        public float Top { get => top; set { top = value; Ch(); } }
        public float Width { get => width; set { width = value; Ch(); } }
        public float Height { get => height; set { height = value; Ch(); } }
        public bool Selected { get => selected; set { if (!value || (Selectable && !Hidden)) { selected = value; ctl.Redraw(); } } }
        public bool Selectable { get => selectable; set { selectable = value; if (!value) selected = false; } } bool selectable = true;
        public bool Marked { get; set; }
        public bool Hidden { get => hidden; set { hidden = value; if (value) selected = false; Ch(); } } bool hidden;
        public bool Logical { get => logical; set { logical = value; Ch(); } } bool logical = true;
        public bool Sizeable { get => sizeable; set { sizeable = value; Ch(); } } bool sizeable = true;
        public bool Transparent { get => transparent; set { transparent = value; Ch(); } } bool transparent;
        public ShapeConstants Shape { get => shape; set { shape = value; Ch(); } } ShapeConstants shape;
        public AlignmentConstants Alignment { get => alignment; set { alignment = value; Ch(); } } AlignmentConstants alignment;
        public DrawStyleConstants DrawStyle { get => drawStyle; set { drawStyle = value; Ch(); } } DrawStyleConstants drawStyle;
        public int DrawColor { get => drawColor; set { drawColor = value; Ch(); } } int drawColor;
        public int FillColor { get => fillColor; set { fillColor = value; Ch(); } } int fillColor;
        public int ForeColor { get => foreColor; set { foreColor = value; Ch(); } } int foreColor;
        public short DrawWidth { get => drawWidth; set { drawWidth = value; Ch(); } } short drawWidth;
        public AutoSizeConstants AutoSize { get => autoSize; set { autoSize = value; Fit(); Ch(); } }
        public EditModeConstants EditMode { get => editMode; set { editMode = value; Ch(); } } EditModeConstants editMode;
        public Font Font { get => font; set { font = value ?? ctl.Font; Fit(); Ch(); } }
        /// <summary>1 sends the node to the back (index 1 of Nodes), 0 brings it to the front.</summary>
        public int ZOrder { get => ctl.nodes.IndexOf(this) == 0 ? 1 : 0; set { if (alive) { ctl.nodes.Remove(this); if (value == 1) ctl.nodes.Insert(0, this); else ctl.nodes.Add(this); Ch(); } } }
        public AddFlowLinks Links { get; }
        public AddFlowLinks InLinks { get; }
        public AddFlowLinks OutLinks { get; }

        /// <summary>AutoSize = afAdjustNodeSizetoText: the box follows its text, an empty one too.</summary>
        void Fit()
        {
            if (autoSize != AutoSizeConstants.afAdjustNodeSizetoText || font == null) return;
            Size s = System.Windows.Forms.TextRenderer.MeasureText(text, font);
            width = (s.Width + 8) * AddFlowControl.TPP; height = (s.Height + 6) * AddFlowControl.TPP;
        }

        afNode INode.GetLinkedNode(afLink link) => throw new NotSupportedException();
        bool INode.EnsureVisible() => throw new NotSupportedException();
        afNode INode.Clone() => throw new NotSupportedException();
        void INode.PropertyPage(string title, int page) => throw new NotSupportedException();
        void INode.Refresh() => ctl.Redraw();
    }

    /// <summary>A link from Org to Dst; its ExtraPoints hold the bend points between the two ends.</summary>
    public class AddFlowLink : afLink
    {
        internal readonly AddFlowControl ctl;
        internal bool alive = true, selected;
        internal readonly List<PointF> pts = new List<PointF>();

        internal AddFlowLink(AddFlowControl c, AddFlowNode org, AddFlowNode dst)
        {
            ctl = c; Org = org; Dst = dst; linkStyle = c.LinkStyle; arrowDst = c.ArrowDst; drawColor = (int)c.DrawColor; drawWidth = c.DrawWidth;
            ExtraPoints = new AddFlowLinkPoints(this);
        }

        internal void Ch() { if (alive) ctl.Touch(); }

        public AddFlowNode Org { get; }
        public AddFlowNode Dst { get; }
        public int UserData { get => userData; set { userData = value; Ch(); } } int userData;
        public string Tag { get => tag; set { tag = value ?? ""; Ch(); } } string tag = "";
        public bool Selected { get => selected; set { if (!value || (Selectable && !Hidden)) { selected = value; ctl.Redraw(); } } }
        public bool Selectable { get => selectable; set { selectable = value; if (!value) selected = false; } } bool selectable = true;
        public bool Marked { get; set; }
        public bool Hidden { get => hidden; set { hidden = value; if (value) selected = false; Ch(); } } bool hidden;
        public bool Rigid { get => rigid; set { rigid = value; Ch(); } } bool rigid;
        public bool Logical { get => logical; set { logical = value; Ch(); } } bool logical = true;
        public int ZOrder { get; set; }
        public LinkStyleConstants LinkStyle { get => linkStyle; set { linkStyle = value; Ch(); } } LinkStyleConstants linkStyle;
        public ArrowConstants ArrowDst { get => arrowDst; set { arrowDst = value; Ch(); } } ArrowConstants arrowDst;
        public int DrawColor { get => drawColor; set { drawColor = value; Ch(); } } int drawColor;
        public DrawStyleConstants DrawStyle { get => drawStyle; set { drawStyle = value; Ch(); } } DrawStyleConstants drawStyle;
        public short DrawWidth { get => drawWidth; set { drawWidth = value; Ch(); } } short drawWidth;
        public AddFlowLinkPoints ExtraPoints { get; }

        /// <summary>All points, ends included: each end sits on its node's border, facing its neighbour.</summary>
        internal PointF[] AllPoints()
        {
            var a = new PointF[pts.Count + 2];
            pts.CopyTo(a, 1);
            RectangleF o = Org.Rect, d = Dst.Rect;
            PointF oc = new PointF(o.X + o.Width / 2, o.Y + o.Height / 2), dc = new PointF(d.X + d.Width / 2, d.Y + d.Height / 2);
            if (Org == Dst && pts.Count == 0) { a[0] = new PointF(o.Right - o.Width / 4, o.Top); a[1] = new PointF(o.Right - o.Width / 4, o.Top); return a; }
            a[0] = AddFlowControl.Border(Org, pts.Count > 0 ? pts[0] : dc);
            a[a.Length - 1] = AddFlowControl.Border(Dst, pts.Count > 0 ? pts[pts.Count - 1] : oc);
            return a;
        }

        void ILink.Reverse() => throw new NotSupportedException();
        bool ILink.EnsureVisible() => throw new NotSupportedException();
        afLink ILink.Clone(afNode org, afNode dst) => throw new NotSupportedException();
        void ILink.PropertyPage(string title, int page) => throw new NotSupportedException();
        void ILink.Refresh() => ctl.Redraw();
    }

    /// <summary>af.Nodes: 1-based, in z-order from back to front; Item also takes a key.</summary>
    public class AddFlowNodes : afNodes
    {
        readonly AddFlowControl ctl;
        internal AddFlowNodes(AddFlowControl c) { ctl = c; }
        public int Count => ctl.nodes.Count;
        public afNode Item(object Index)
        {
            if (Index is string s) return ctl.FindKey(s) ?? (afNode)AddFlowControl.Raise(1003);
            int i = Convert.ToInt32(Index);
            return i >= 1 && i <= ctl.nodes.Count ? ctl.nodes[i - 1] : (afNode)AddFlowControl.Raise(1004);
        }
        public afNode Add(float Left, float Top, float Width, float Height) => ctl.AddNode(Left, Top, Width, Height);
        public void Clear() => ctl.ClearAll();
        public void Remove(object Index) => ctl.Delete(new[] { (AddFlowNode)Item(Index) }, new AddFlowLink[0]);
        public IEnumerator GetEnumerator() => ctl.nodes.ToArray().GetEnumerator();
    }

    /// <summary>A node's OutLinks (kind 0), InLinks (1) or Links (2, both): 1-based, in creation order.</summary>
    public class AddFlowLinks : afLinks
    {
        readonly AddFlowNode node;
        readonly int kind;
        internal AddFlowLinks(AddFlowNode n, int k) { node = n; kind = k; }
        List<AddFlowLink> List => kind == 0 ? node.outs : kind == 1 ? node.ins : node.outs.Concat(node.ins).Distinct().ToList();
        public int Count => List.Count;
        public afLink Item(object Index)
        {
            var l = List; int i = Convert.ToInt32(Index);
            return i >= 1 && i <= l.Count ? l[i - 1] : (afLink)AddFlowControl.Raise(1004);
        }
        public afLink Add(afNode nodx) => kind == 1 ? node.ctl.AddLink((AddFlowNode)nodx, node) : node.ctl.AddLink(node, (AddFlowNode)nodx);
        public void Remove(object Index) => node.ctl.Delete(new AddFlowNode[0], new[] { (AddFlowLink)Item(Index) });
        public void Clear() => node.ctl.Delete(new AddFlowNode[0], List.ToArray());
        public IEnumerator GetEnumerator() => List.ToArray().GetEnumerator();
    }

    /// <summary>link.ExtraPoints: 0-based, both ends included (they follow the nodes and are not settable).</summary>
    public class AddFlowLinkPoints : afLinkPoints
    {
        readonly AddFlowLink link;
        internal AddFlowLinkPoints(AddFlowLink l) { link = l; }
        public int Count => link.pts.Count + 2;
        [IndexerName("Item")]
        public afLinkPoint this[int Index]
        {
            get { PointF p = link.AllPoints()[Index]; return new AddFlowLinkPoint { x = p.X, y = p.Y }; }
            set { if (Index > 0 && Index <= link.pts.Count) { link.pts[Index - 1] = new PointF(value.x, value.y); link.Ch(); } }
        }
        public void Remove(int Index) { if (Index > 0 && Index <= link.pts.Count) { link.pts.RemoveAt(Index - 1); link.Ch(); } }
        public afLinkPoint Add(float x, float y) { link.pts.Add(new PointF(x, y)); link.Ch(); return new AddFlowLinkPoint { x = x, y = y }; }
        public void Clear() { link.pts.Clear(); link.Ch(); }
        public IEnumerator GetEnumerator() => Enumerable.Range(0, Count).Select(i => this[i]).ToArray().GetEnumerator();
    }

    /// <summary>A copy of one point of a link; store it back with ExtraPoints.Item(i) = point.</summary>
    public class AddFlowLinkPoint : afLinkPoint
    {
        public float x { get; set; }
        public float y { get; set; }
    }
}
