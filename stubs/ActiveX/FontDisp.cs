// Stand-in for the OLE font object (stdole.IFontDisp) that an ActiveX host hands to a control and
// gets back from it. This one holds a System.Drawing.Font; the host's GetIFontFromFont makes it and
// GetFontFromIFont (and a hosted control) turn it back into the Font.
using System;
using System.Drawing;

namespace ActiveX
{
    public class FontDisp : stdole.IFontDisp
    {
        public FontDisp(Font font)
        {
            Font = font;
        }

        /// <summary>The font this object stands for.</summary>
        public Font Font { get; }

        /// <summary>
        /// The Font behind an IFontDisp: the held one for a FontDisp, otherwise one built from the
        /// OLE font's name, size and style. Null gives null.
        /// </summary>
        public static Font ToFont(stdole.IFontDisp font)
        {
            if (font == null) return null;
            if (font is FontDisp disp) return disp.Font;
            FontStyle style = (font.Bold ? FontStyle.Bold : 0) | (font.Italic ? FontStyle.Italic : 0)
                | (font.Underline ? FontStyle.Underline : 0) | (font.Strikethrough ? FontStyle.Strikeout : 0);
            return new Font(font.Name, (float)font.Size, style, GraphicsUnit.Point, (byte)font.Charset);
        }

        public string Name { get => Font.Name; set => throw new NotSupportedException(); }
        public decimal Size { get => (decimal)Font.SizeInPoints; set => throw new NotSupportedException(); }
        public bool Bold { get => Font.Bold; set => throw new NotSupportedException(); }
        public bool Italic { get => Font.Italic; set => throw new NotSupportedException(); }
        public bool Underline { get => Font.Underline; set => throw new NotSupportedException(); }
        public bool Strikethrough { get => Font.Strikeout; set => throw new NotSupportedException(); }
        public short Weight { get => (short)(Font.Bold ? 700 : 400); set => throw new NotSupportedException(); }
        public short Charset { get => Font.GdiCharSet; set => throw new NotSupportedException(); }
    }
}
