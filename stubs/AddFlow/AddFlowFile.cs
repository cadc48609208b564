// Stand-in for the diagram control's SaveFile/LoadFile, in a plain UTF-8 text format of its own:
//   HSM-DIAGRAM 1
//   N <tab-separated node fields>        one line per node, back to front
//   L <tab-separated link fields>        one line per link, in creation order (keeps OutLinks order)
//   END-DIAGRAM
// Strings escape '\' and control characters as \hh. Reading stops at END-DIAGRAM, so text the
// program appends after it is ignored. A file without the first line raises Err 61704.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace AddFlow4Lib
{
    public partial class AddFlowControl
    {
        const string Magic = "HSM-DIAGRAM 1", EndMark = "END-DIAGRAM";
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        static string PathOf(string file) => Path.DirectorySeparatorChar == '/' ? file.Replace('\\', '/') : file;
        static string Esc(string s) => string.Concat(s.Select(c => c == '\\' || c < ' ' ? "\\" + ((int)c).ToString("x2") : c.ToString()));
        static string Unesc(string s)
        {
            var sb = new StringBuilder();
            for (int i = 0; i < s.Length; i++) sb.Append(s[i] != '\\' ? s[i] : (char)Convert.ToInt32(s.Substring((i += 2) - 1, 2), 16));
            return sb.ToString();
        }
        static string Bits(params bool[] b) => string.Concat(b.Select(x => x ? "1" : "0"));
        static string Line(params object[] f) => string.Join("\t", f.Select(x => x is string s ? Esc(s) : x is float v ? v.ToString("R", Inv) : Convert.ToString(x, Inv))) + "\r\n";

        public void SaveFile(string file)
        {
            var sb = new StringBuilder(Magic + "\r\n");
            var index = new Dictionary<AddFlowNode, int>();
            foreach (var n in nodes)
            {
                index[n] = index.Count;
                sb.Append(Line("N", n.Left, n.Top, n.Width, n.Height, n.Key, n.Text, n.Tag, n.UserData, Bits(n.Selectable, n.Hidden, n.Logical, n.Sizeable, n.Transparent, n.Marked),
                    (int)n.Shape, n.DrawColor, n.FillColor, n.ForeColor, (int)n.DrawStyle, n.DrawWidth, (int)n.Alignment, (int)n.AutoSize, (int)n.EditMode, n.Font.Name, n.Font.Size, (int)n.Font.Style));
            }
            foreach (var l in links)
                sb.Append(Line("L", index[l.Org], index[l.Dst], l.UserData, l.Tag, Bits(l.Selectable, l.Hidden, l.Logical, l.Rigid, l.Marked),
                    (int)l.LinkStyle, (int)l.ArrowDst, l.DrawColor, (int)l.DrawStyle, l.DrawWidth, string.Join(" ", l.pts.Select(p => p.X.ToString("R", Inv) + "," + p.Y.ToString("R", Inv)))));
            sb.Append(EndMark + "\r\n");
            File.WriteAllText(PathOf(file), sb.ToString(), new UTF8Encoding(false));
        }

        /// <summary>Replaces the diagram; ReadOnly, LinkStyle, zoom and the other control settings stay.</summary>
        public void LoadFile(string file)
        {
            string[] lines = File.ReadAllLines(PathOf(file), Encoding.UTF8);
            if (lines.Length == 0 || lines[0] != Magic) { Raise(61704); return; }
            bool ok = false, rp = repaint;
            repaint = false;
            try
            {
                ClearAll(); current = null;
                var made = new List<AddFlowNode>();
                float F(string s) => float.Parse(s, Inv);
                int I(string s) => int.Parse(s, Inv);
                for (int i = 1; i < lines.Length && !ok; i++)
                {
                    string[] f = lines[i].Split('\t');
                    if (f[0] == EndMark) ok = true;
                    else if (f[0] == "N")
                    {
                        var n = AddNode(F(f[1]), F(f[2]), F(f[3]), F(f[4]));
                        n.Key = Unesc(f[5]); n.Text = Unesc(f[6]); n.Tag = Unesc(f[7]); n.UserData = I(f[8]);
                        n.Selectable = f[9][0] == '1'; n.Hidden = f[9][1] == '1'; n.Logical = f[9][2] == '1'; n.Sizeable = f[9][3] == '1'; n.Transparent = f[9][4] == '1'; n.Marked = f[9][5] == '1';
                        n.Shape = (ShapeConstants)I(f[10]); n.DrawColor = I(f[11]); n.FillColor = I(f[12]); n.ForeColor = I(f[13]); n.DrawStyle = (DrawStyleConstants)I(f[14]);
                        n.DrawWidth = short.Parse(f[15], Inv); n.Alignment = (AlignmentConstants)I(f[16]); n.EditMode = (EditModeConstants)I(f[18]);
                        n.Font = new Font(Unesc(f[19]), F(f[20]), (FontStyle)I(f[21]));
                        n.AutoSize = (AutoSizeConstants)I(f[17]);
                        n.SetRect(F(f[1]), F(f[2]), F(f[3]), F(f[4]));
                        made.Add(n);
                    }
                    else if (f[0] == "L")
                    {
                        var l = AddLink(made[I(f[1])], made[I(f[2])]);
                        l.UserData = I(f[3]); l.Tag = Unesc(f[4]);
                        l.Selectable = f[5][0] == '1'; l.Hidden = f[5][1] == '1'; l.Logical = f[5][2] == '1'; l.Rigid = f[5][3] == '1'; l.Marked = f[5][4] == '1';
                        l.LinkStyle = (LinkStyleConstants)I(f[6]); l.ArrowDst = (ArrowConstants)I(f[7]); l.DrawColor = I(f[8]); l.DrawStyle = (DrawStyleConstants)I(f[9]); l.DrawWidth = short.Parse(f[10], Inv);
                        foreach (var q in f[11].Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)) l.pts.Add(new PointF(F(q.Split(',')[0]), F(q.Split(',')[1])));
                    }
                }
            }
            catch (Exception) { ok = false; }
            finally { repaint = rp; changed = false; Redraw(); }
            if (!ok) Raise(61704);
        }
    }
}
