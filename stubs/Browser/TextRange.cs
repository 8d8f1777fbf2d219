// Stand-in for MSHTML's text ranges and selection; not the vendor's code. A range is a span
// (start, end) of the page's shown text; select() highlights it in the browser's text box.
namespace AxSHDocVw
{
    using System;
    using System.Drawing;
    using MSHTML;

    public sealed class PageRange : IHTMLTxtRange
    {
        private readonly PageDocument doc;
        private int start;
        private int end;

        internal PageRange(PageDocument doc, int start, int end)
        {
            this.doc = doc;
            this.start = start;
            this.end = end;
            Clamp();
        }

        private string Shown
        {
            get { return doc.Shown; }
        }

        public string text
        {
            get { return doc.ShownText(start, end); }
            set
            {
                end += doc.ReplaceText(start, end, value);
                Clamp();
            }
        }

        public IHTMLTxtRange duplicate()
        {
            return new PageRange(doc, start, end);
        }

        public void scrollIntoView(bool fStart = true)
        {
            doc.Owner.ScrollTo(doc, fStart ? start : end);
        }

        public void collapse(bool Start = true)
        {
            if (Start)
            {
                end = start;
            }
            else
            {
                start = end;
            }
        }

        public int moveStart(string Unit, int Count = 1)
        {
            int moved = Move(Unit, ref start, Count);
            end = Math.Max(start, end);
            return moved;
        }

        public int moveEnd(string Unit, int Count = 1)
        {
            int moved = Move(Unit, ref end, Count);
            start = Math.Min(start, end);
            return moved;
        }

        public void select()
        {
            doc.Owner.SelectText(doc, start, end);
        }

        public void moveToElementText(IHTMLElement element)
        {
            // The element must be this stub's PageElement, and any other IHTMLElement throws an
            // InvalidCastException, while MSHTML takes any element of the document.
            var target = (PageElement)element;
            start = target.Start;
            end = target.End;
            Clamp();
        }

        public int compareEndPoints(string how, IHTMLTxtRange SourceRange)
        {
            int mine = how.StartsWith("start", StringComparison.OrdinalIgnoreCase) ? start : end;
            return Math.Sign(mine - Point(how, (PageRange)SourceRange));
        }

        public bool findText(string String, int Count = 1073741823, int Flags = 0)
        {
            string t = Shown;
            int length = String == null ? 0 : String.Length;
            if (length == 0)
            {
                return false;
            }
            // Only flag bits 2 (whole word) and 4 (match case) are read in this stub, and any
            // other bit is ignored, while MSHTML defines further matching flags.
            StringComparison comparison = (Flags & 4) != 0 ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            bool wholeWord = (Flags & 2) != 0;
            bool forward = Count >= 0;
            int low = forward ? start : Math.Max(0, Math.Min(start, end + Count));
            int high = forward ? Math.Min(t.Length, Math.Max(end, start + Count)) : end;
            for (int i = forward ? low : high - length; forward ? i + length <= high : i >= low; i += forward ? 1 : -1)
            {
                if (string.Compare(t, i, String, 0, length, comparison) == 0
                    && (!wholeWord || (i == 0 || !WordChar(t[i - 1])) && (i + length == t.Length || !WordChar(t[i + length]))))
                {
                    start = i;
                    end = i + length;
                    return true;
                }
            }
            return false;
        }

        public bool execCommand(string cmdID, bool showUI = false, object value = null)
        {
            // Only BackColor is carried out in this stub, and any other command gives false, while
            // MSHTML's execCommand on a text range also carries out commands such as Bold, Italic
            // or ForeColor.
            if (!string.Equals(cmdID, "BackColor", StringComparison.OrdinalIgnoreCase))
            {
                return false;
            }
            doc.Owner.Highlight(doc, start, end, ColorTranslator.FromHtml(Convert.ToString(value)));
            return true;
        }

        // The end point the second half of how names ("...ToStart" or "...ToEnd") on the other range.
        private static int Point(string how, PageRange other)
        {
            return how.EndsWith("tostart", StringComparison.OrdinalIgnoreCase) ? other.start : other.end;
        }

        private void Clamp()
        {
            start = Math.Max(0, Math.Min(start, Shown.Length));
            end = Math.Max(start, Math.Min(end, Shown.Length));
        }

        private int Move(string unit, ref int point, int count)
        {
            int moved = 0;
            while (moved < count && point < Shown.Length)
            {
                point = Step(unit, point, 1);
                moved++;
            }
            while (moved > count && point > 0)
            {
                point = Step(unit, point, -1);
                moved--;
            }
            return moved;
        }

        // The next unit boundary after (or before) p.
        private int Step(string unit, int p, int direction)
        {
            do
            {
                p += direction;
            }
            while (p > 0 && p < Shown.Length && !IsStart(unit, p));
            return Math.Max(0, Math.Min(p, Shown.Length));
        }

        // Whether a unit begins at p. A word or sentence runs on over the white space after it.
        private bool IsStart(string unit, int p)
        {
            string t = Shown;
            if (p <= 0 || p >= t.Length)
            {
                return true;
            }
            switch (unit.ToLowerInvariant())
            {
                case "character":
                    return true;
                case "word":
                    return !char.IsWhiteSpace(t[p]) && (char.IsWhiteSpace(t[p - 1]) || !WordChar(t[p]) || !WordChar(t[p - 1]));
                case "sentence":
                    if (char.IsWhiteSpace(t[p]) || !char.IsWhiteSpace(t[p - 1]))
                    {
                        return false;
                    }
                    int k = p - 1;
                    while (k >= 0 && char.IsWhiteSpace(t[k]))
                    {
                        if (t[k] == '\n')
                        {
                            return true;
                        }
                        k--;
                    }
                    return k < 0 || ".!?".IndexOf(t[k]) >= 0;
                case "textedit":
                    return false;
                default:
                    throw new ArgumentException("Unknown unit " + unit + ".");
            }
        }

        private static bool WordChar(char c)
        {
            return char.IsLetterOrDigit(c) || c == '\'' || c == '_';
        }
    }

    public sealed class PageSelection : IHTMLSelectionObject
    {
        private readonly PageDocument doc;

        internal PageSelection(PageDocument doc)
        {
            this.doc = doc;
        }

        public object createRange()
        {
            int[] span = doc.Owner.Selected(doc);
            return new PageRange(doc, span[0], span[0] + span[1]);
        }

        public void empty()
        {
            int[] span = doc.Owner.Selected(doc);
            doc.Owner.SelectText(doc, span[0], span[0]);
        }
    }
}
