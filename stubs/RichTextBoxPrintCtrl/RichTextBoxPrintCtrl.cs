// Stand-in for the outside control RichTextBoxPrintCtrl (a RichTextBox whose Print renders a range of its
// text onto a page). The original formats through the Windows rich-edit control; this one draws each
// paragraph with the font and colour at its start through the page's Graphics, i.e. through whatever
// printing System.Drawing.Printing has (under Mono: CUPS, or a PostScript file with PrintToFile).
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
{
    public class RichTextBoxPrintCtrl : RichTextBox
    {
        /// <summary>Draws the text from charFrom up to charTo inside the page's margins and returns the
        /// index of the first character that did not fit (charTo when all did).</summary>
        public int Print(int charFrom, int charTo, PrintPageEventArgs e)
        {
            string text = Text;
            charTo = Math.Min(charTo, text.Length);
            int selStart = SelectionStart, selLength = SelectionLength;
            RectangleF area = e.MarginBounds;
            float y = area.Top;
            int pos = charFrom;
            using (var format = new StringFormat(StringFormat.GenericTypographic))
            {
                while (pos < charTo)
                {
                    int end = text.IndexOf('\n', pos);
                    if (end < 0 || end > charTo) end = charTo;
                    string para = text.Substring(pos, end - pos).TrimEnd('\r');
                    Select(pos, 0);
                    Font font = SelectionFont ?? Font;
                    var size = new SizeF(area.Width, area.Bottom - y);
                    SizeF used = e.Graphics.MeasureString(para == "" ? " " : para, font, size, format, out int fitted, out int lines);
                    if (lines == 0) break;
                    using (var brush = new SolidBrush(SelectionColor))
                        e.Graphics.DrawString(para, font, brush, new RectangleF(area.Left, y, area.Width, used.Height), format);
                    y += used.Height;
                    if (para != "" && fitted < para.Length) { pos += fitted; break; }
                    pos = end + 1;
                }
            }
            Select(selStart, selLength);
            return Math.Min(pos, charTo);
        }
    }
}
